' Moves a teacher's data between databases for export, import, local-to-server transfer and
' backup, and also deletes it, all through shared methods that read the global current teacher ID
' G_TeacherId. Table groups from clsCst (Sensei, Syuuan, Syuuan_Jido, Class, Jido, Tuchi) are
' walked in a fixed order, and each table is filtered by TeacherId, ClassId, JidoId or
' SyoshikiMei. Export goes through clsDB.CopyTable. Import goes through DataCopy, which rebuilds
' each row as an INSERT and passes its ID columns through ChangeTeacherId, so rows take the
' current teacher's ID prefix or a class mapped by MakeClassIdMap. Backups are file copies named
' by GetBackupFileName, ordered newest first by GetBackupFiles and pruned to a set count, with
' progress carried in the shared _Progress field.
Imports ComLib.DB
Imports ComTeacher
Imports TaldeLix
Imports ComClass
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.SQL
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComShare.MS.clsMsg
Imports ComShare
Imports ComDB
Imports ComDB.DBGlobal

''' <summary>
''' _Progress below is the only shared state: LocalToServer and BackupDataMain assign it, StepEnd
''' reads it, and LocalToServer and BackupData reset it to Nothing when they finish.
''' </summary>
Public Class DataReadWrite
    ''' <summary>
    ''' プログレスバー
    ''' </summary>
    Private Shared _Progress As F_Progress = Nothing
    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 簡易ワークのデータを全て削除する
    ''' </summary>
    Public Shared Sub DeleteAllData(ByVal prmDB As clsDB, ByVal prmDeleteType As 削除タイプ)

        ' Before any rows are deleted, D_JIDO_MANAGEMENT entries for children enrolled in this
        ' teacher's classes are reset to Status 0. The subquery joins M_CLASS, which the loop
        ' further down deletes for two of the three delete types, so this update has to run first.
        ' ImportData sets the same rows to Status 2.
        Dim SQL As New System.Text.StringBuilder
        SQL.AppendLine("UPDATE D_JIDO_MANAGEMENT SET Status = 0")
        SQL.AppendLine("WHERE")
        SQL.AppendLine("    ManagementNo IN (")
        SQL.AppendLine("        SELECT")
        SQL.AppendLine("            A.ManagementNo")
        SQL.AppendLine("        FROM")
        SQL.AppendLine("            D_JIDO A")
        SQL.AppendLine("        INNER JOIN")
        SQL.AppendLine("            M_CLASS B")
        SQL.AppendLine("        ON")
        SQL.AppendLine("            B.TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))
        SQL.AppendLine("        INNER JOIN")
        SQL.AppendLine("            D_JIDO_CLASS C")
        SQL.AppendLine("        ON")
        SQL.AppendLine("            B.ClassId = C.ClassIdJido")
        SQL.AppendLine("        AND")
        SQL.AppendLine("            C.JidoId = A.JidoId")
        SQL.AppendLine("        WHERE")
        SQL.AppendLine("            0 = 0")
        SQL.AppendLine("        )")
        prmDB.ExecuteServer(SQL.ToString)

        Dim strTable As String
        Dim strUpdate As String
        Dim strClassTable As String
        Dim strSenseiTable As String

        '児童関連のテーブルを削除
        For Each strTable In C_Tables_Jido
            ' Child, notice and class rows are matched by ID prefix: any ID that starts with the
            ' teacher ID is removed. This matches the way ChangeTeacherId writes IDs as the
            ' teacher ID followed by the tail of the source ID.
            prmDB.Execute("DELETE FROM " & strTable & " WHERE JidoId LIKE '" & G_TeacherId & "%'", True)
        Next

        '通知関連のテーブルを削除
        For Each strUpdate In C_Tables_Tuchi
            prmDB.Execute("DELETE FROM " & strUpdate & " WHERE JidoId LIKE '" & G_TeacherId & "%'", True)
        Next

        '学級関連のテーブルを削除
        For Each strClassTable In C_Tables_Class
            prmDB.Execute("DELETE FROM " & strClassTable & " WHERE ClassId LIKE '" & G_TeacherId & "%'", True)
        Next

        '週案関連のテーブルを削除
        DeleteSyuuan(prmDB, True)

        '先生業務に関するテーブルを削除
        For Each strSenseiTable In C_Tables_Sensei
            ' Which teacher tables survive depends on the delete type. 全削除 removes all of them,
            ' 先生を残す keeps only M_SENSEI, and 先生学級専科を残す keeps M_SENSEI, M_CLASS and M_SENKA_TANTO.
            ' For example, with 先生を残す, M_SENSEI is skipped here but M_CLASS falls through to the
            ' TeacherId delete.
            If strSenseiTable = "M_SENSEI" Then
                If prmDeleteType <> DataReadWrite.削除タイプ.全削除 Then
                    Continue For
                End If
            ElseIf strSenseiTable = "M_CLASS" Then
                If prmDeleteType = DataReadWrite.削除タイプ.先生学級専科を残す Then
                    Continue For
                End If
            ElseIf strSenseiTable = "M_SENKA_TANTO" Then
                If prmDeleteType = DataReadWrite.削除タイプ.先生学級専科を残す Then
                    Continue For
                End If
            ElseIf strSenseiTable = "M_GAKUSYU_YOSU_SAVE" OrElse strSenseiTable = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                prmDB.Execute("DELETE FROM " & strSenseiTable & " WHERE SyoshikiMei = " & clsUtil.gfncNullCnvStr(G_TeacherId), True)
                Continue For
            End If
            prmDB.Execute("DELETE FROM " & strSenseiTable & " WHERE TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId), True)

        Next

    End Sub

    ''' <summary>
    ''' 週案データの削除
    ''' </summary>
    ''' <param name="blnServer"></param>
    ''' <remarks></remarks>
    Public Shared Sub DeleteSyuuan(ByVal prmDB As clsDB, ByVal blnServer As Boolean)
        ' Clears weekly plan data in two passes. C_Tables_Syuuan rows are matched by exact
        ' TeacherId, and C_Tables_Syuuan_Jido rows by the teacher-ID prefix of JidoId. blnServer
        ' is passed straight to Execute; DeleteAllData passes True.
        Dim strTable As String

        '週案関連のテーブルを削除
        For Each strTable In C_Tables_Syuuan
            prmDB.Execute("DELETE FROM " & strTable & " WHERE TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnServer)
        Next

        For Each strTable In C_Tables_Syuuan_Jido
            prmDB.Execute("DELETE FROM " & strTable & " WHERE JidoId LIKE '" & G_TeacherId & "%'", blnServer)
        Next

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' データの書き出し
    ''' </summary>
    Public Shared Sub ExportData(ByVal prmDB1 As clsDB, ByVal prmDB2 As clsDB, ByVal prmExportType As 書き出しタイプ, Optional ByVal prmClassId As String = "", Optional ByVal frmProgress As F_Progress = Nothing)

        ' Copies the current teacher's tables from prmDB1 to prmDB2 with CopyTable. 全て and
        ' ローカルtoサーバー take all six table groups, and 週案のみ takes the weekly plan, teacher and class
        ' tables. 専科受け渡し takes the teacher tables plus, for prmClassId only, its children, two
        ' evaluation tables and its class rows.
        Dim strTable As String
        ' The map flag is forwarded to every CopyTable call; only ローカルtoサーバー turns it off.
        Dim blnUseMap = True

        If prmExportType = 書き出しタイプ.ローカルtoサーバー Then
            blnUseMap = False
        End If


        ' Three types share this block. The second If below adds children and notice tables for 全て
        ' and ローカルtoサーバー, and its Else holds the 専科受け渡し path, so 週案のみ reaches that Else and
        ' matches nothing there.
        If prmExportType = 書き出しタイプ.全て OrElse prmExportType = 書き出しタイプ.ローカルtoサーバー OrElse prmExportType = 書き出しタイプ.週案のみ Then

            '週案関連のテーブルをコピー
            For Each strTable In C_Tables_Syuuan
                prmDB1.CopyTable(prmDB2, strTable, "TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnUseMap)
                ' When a progress form is passed, it advances once for each table of this group.
                If Not frmProgress Is Nothing Then
                    frmProgress.CountUp()
                End If
            Next

            For Each strTable In C_Tables_Syuuan_Jido
                ' Child-keyed tables are filtered by the clsDB.JidoIdSql subquery, so only rows
                ' for the children that subquery returns are copied.
                prmDB1.CopyTable(prmDB2, strTable, "JidoId IN (" & clsDB.JidoIdSql & ")", blnUseMap)
            Next

            '先生業務に関するテーブルをコピー
            For Each strTable In C_Tables_Sensei

                'フォルダー設定
                If strTable = "M_GAKUSYU_YOSU_SAVE" OrElse strTable = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                    prmDB1.CopyTable(prmDB2, strTable, "SyoshikiMei = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnUseMap)
                Else
                    prmDB1.CopyTable(prmDB2, strTable, "TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnUseMap)
                End If

                If Not frmProgress Is Nothing Then
                    frmProgress.CountUp()
                End If
            Next

            '学級関連のテーブルをコピー
            For Each strTable In C_Tables_Class
                prmDB1.CopyTable(prmDB2, strTable, "ClassId IN (" & clsDB.ClassIdSql & ")", blnUseMap)
                If Not frmProgress Is Nothing Then
                    frmProgress.CountUp()
                End If
            Next

        End If

        If prmExportType = 書き出しタイプ.全て OrElse prmExportType = 書き出しタイプ.ローカルtoサーバー Then
            '児童関連のテーブルをコピー
            For Each strTable In C_Tables_Jido
                prmDB1.CopyTable(prmDB2, strTable, "JidoId IN (" & clsDB.JidoIdSql & ")", blnUseMap)
                If Not frmProgress Is Nothing Then
                    frmProgress.CountUp()
                End If
            Next

            '通知関連のテーブルをコピー
            For Each strTable In C_Tables_Tuchi
                prmDB1.CopyTable(prmDB2, strTable, "JidoId IN (" & clsDB.JidoIdSql & ")", blnUseMap)
                If Not frmProgress Is Nothing Then
                    frmProgress.CountUp()
                End If
            Next
        Else
            ' A handover to a specialist teacher exports only the one class in prmClassId. Its
            ' children come from this class's own JidoIdSql(prmClassId) rather than
            ' clsDB.JidoIdSql, and this branch does not advance the progress form.
            If prmExportType = 書き出しタイプ.専科受け渡し Then

                '先生業務に関するテーブルをコピー
                For Each strTable In C_Tables_Sensei
                    'フォルダー設定
                    If strTable = "M_GAKUSYU_YOSU_SAVE" OrElse strTable = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                        prmDB1.CopyTable(prmDB2, strTable, "SyoshikiMei = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnUseMap)
                    Else
                        prmDB1.CopyTable(prmDB2, strTable, "TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId), blnUseMap)
                    End If
                Next

                '児童関連のテーブルをコピー
                For Each strTable In C_Tables_Jido
                    prmDB1.CopyTable(prmDB2, strTable, "JidoId IN (" & JidoIdSql(prmClassId) & ")", blnUseMap)
                Next

                '通知関連のテーブルをコピー
                For Each strTable In C_Tables_Tuchi

                    ' Of the notice tables, only D_AYUMI_HYOKA and D_AYUMI_HYOTEI go out; these
                    ' are the two tables ImportSenkaData reads on the receiving side.
                    Select Case strTable
                        Case "D_AYUMI_HYOKA", "D_AYUMI_HYOTEI"
                            prmDB1.CopyTable(prmDB2, strTable, "JidoId IN (" & JidoIdSql(prmClassId) & ")", blnUseMap)
                    End Select
                Next

                '学級関連のテーブルをコピー
                For Each strTable In C_Tables_Class
                    ' Class tables are filtered by exact ClassId here, not by the IN list the
                    ' other types use.
                    prmDB1.CopyTable(prmDB2, strTable, "ClassId = " & clsUtil.gfncNullCnvStr(prmClassId), blnUseMap)
                Next
            End If
        End If

    End Sub


    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' データの読み込み
    ''' </summary>
    Public Shared Sub ImportData(ByVal prmDB1 As clsDB, ByVal prmDB2 As clsDB, ByVal ClassIdMap As Hashtable, ByVal prmTeacherId As String, ByVal prmImportType As 読み込みタイプ)

        ' Reads data from prmDB1 into prmDB2 and rewrites ID columns through DataCopy. With an
        ' empty prmTeacherId, every table is copied whole without a WHERE; otherwise rows are
        ' picked by the source teacher's ID, classes or children. 週案のみ copies only the weekly plan
        ' tables, then remaps print settings and refreshes attendance. The other two types also
        ' copy teacher, child, class and notice tables, and then mark this teacher's children in
        ' D_JIDO_MANAGEMENT with Status 2.
        Dim strTable As String
        ' Only 週案のみ maps ClassId through ClassIdMap. With the map on, DataCopy drops any row whose
        ' ClassId has no entry; with it off, class IDs are re-prefixed with the teacher ID
        ' instead.
        Dim blnUseMap = False

        If prmImportType = 読み込みタイプ.週案のみ Then
            blnUseMap = True
        End If

        '週案関連のテーブルをコピー
        For Each strTable In C_Tables_Syuuan
            If String.IsNullOrEmpty(prmTeacherId) = False Then
                DataCopy(prmDB1, prmDB2, strTable, "TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId), ClassIdMap, blnUseMap)
            Else
                DataCopy(prmDB1, prmDB2, strTable, String.Empty, ClassIdMap, blnUseMap)
            End If
        Next

        '週案(児童)関連テーブルをコピー
        For Each strTable In C_Tables_Syuuan_Jido
            If String.IsNullOrEmpty(prmTeacherId) = False Then
                DataCopy(prmDB1, prmDB2, strTable, "JidoId IN (" & clsDB.JidoIdSqlEx(prmTeacherId) & ")", ClassIdMap, blnUseMap)
            Else
                DataCopy(prmDB1, prmDB2, strTable, String.Empty, ClassIdMap, blnUseMap)
            End If
        Next

        If prmImportType = 読み込みタイプ.週案のみ Then
            ' Print settings are read from prmDB1 for the source teacher and saved to prmDB2 under
            ' the current teacher, with AddFlg set to 1.
            Dim LIST_TC_PRINT_DEFAULT As New LIST_TC_PRINT_DEFAULT(prmDB1, prmTeacherId)
            If G_TeacherKbn.ToString = 先生区分.学級担任.ToID Then
                '週案参照単元をIndexに対応させる
                For Each itm As TC_PRINT_DEFAULT In LIST_TC_PRINT_DEFAULT.LIST
                    ' A homeroom teacher has one entry per class, titled F_WeekPlan_ followed by
                    ' the class ID. Substring(11) cuts off that 11-character prefix, and the old
                    ' ID is looked up in ClassIdMap. The entry is then saved under the mapped ID;
                    ' an entry whose class has no mapping gets Nothing from the Hashtable and is
                    ' not saved.
                    If itm.Title.StartsWith("F_WeekPlan_") Then
                        Dim ClassId As String = ClassIdMap.Item(itm.Title.Substring(11))
                        If Not String.IsNullOrEmpty(ClassId) Then
                            itm.TeacherId = G_TeacherId
                            itm.Title = "F_WeekPlan_" & ClassId
                            itm.AddFlg = 1
                            itm.updateM_PRINT_DEFAULT(prmDB2)
                        End If
                    End If
                Next

            Else
                ' Every other teacher kind has a single 週案参照単元 entry, which is carried over
                ' without class remapping.
                Dim itm As TC_PRINT_DEFAULT = LIST_TC_PRINT_DEFAULT.週案参照単元
                itm.TeacherId = G_TeacherId
                itm.AddFlg = 1
                itm.updateM_PRINT_DEFAULT(prmDB2)
            End If

            ' The in-memory print defaults are reloaded from prmDB2 so that the global G_TC sees
            ' the rows just written.
            G_TC.L_TC_PRINT_DEFAULT.Reload(prmDB2)

            '出欠簿の更新
            UpdateSyussekiBo()

        Else
            '先生業務に関するテーブルをコピー
            For Each strTable In C_Tables_Sensei
                ' With 先生以外, M_SENSEI is not overwritten by the table copy; the source teacher's
                ' info is taken over further down instead.
                If strTable = "M_SENSEI" AndAlso prmImportType = 読み込みタイプ.先生以外 Then
                    Continue For
                End If
                If String.IsNullOrEmpty(prmTeacherId) = False Then
                    'フォルダー設定
                    If strTable = "M_GAKUSYU_YOSU_SAVE" OrElse strTable = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                        DataCopy(prmDB1, prmDB2, strTable, "SyoshikiMei = " & clsUtil.gfncNullCnvStr(prmTeacherId), ClassIdMap, blnUseMap)
                    Else
                        DataCopy(prmDB1, prmDB2, strTable, "TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId), ClassIdMap, blnUseMap)
                    End If
                Else
                    DataCopy(prmDB1, prmDB2, strTable, String.Empty, ClassIdMap, blnUseMap)
                End If
            Next

            ' The source teacher's first info row, LIST(0), replaces the global G_TC.D_TC_INFO, so
            ' the source must hold at least one. The row is given the current teacher ID and
            ' ModFlg 1, then written to M_SENSEI in prmDB2. The global object is replaced as a
            ' whole, not merged.
            If prmImportType = 読み込みタイプ.先生以外 Then
                '児童情報(自校)をサーバーDBにコピー
                Dim source As New LIST_TC_INFO(prmDB1, prmTeacherId)
                Dim dest As New LIST_TC_INFO(prmDB2, G_TeacherId)
                G_TC.D_TC_INFO = source.LIST(0)
                G_TC.D_TC_INFO.TeacherId = G_TeacherId
                G_TC.D_TC_INFO.ModFlg = 1
                G_TC.D_TC_INFO.updateM_SENSEI(prmDB2)
            End If

            '児童関連のテーブルをコピー
            For Each strTable In C_Tables_Jido
                '児童情報(自校)は必要なときしか
                If strTable = "D_JIDO_INFO_M" AndAlso prmDB1.IsExist(strTable) = False Then
                    Continue For
                End If

                If String.IsNullOrEmpty(prmTeacherId) = False Then
                    DataCopy(prmDB1, prmDB2, strTable, "JidoId IN (" & clsDB.JidoIdSqlEx(prmTeacherId) & ")", ClassIdMap, blnUseMap)
                Else
                    DataCopy(prmDB1, prmDB2, strTable, String.Empty, ClassIdMap, blnUseMap)
                End If
            Next

            '学級関連のテーブルをコピー
            For Each strTable In C_Tables_Class
                If String.IsNullOrEmpty(prmTeacherId) = False Then
                    DataCopy(prmDB1, prmDB2, strTable, "ClassId IN ( " & clsDB.ClassIdSqlEx(prmTeacherId) & ")", ClassIdMap, blnUseMap)
                Else
                    DataCopy(prmDB1, prmDB2, strTable, String.Empty, ClassIdMap, blnUseMap)
                End If
            Next

            '通知関連のテーブルをコピー
            '先生が異なっても同一児童のものは全てコピー
            Dim strUpdate As String
            For Each strUpdate In C_Tables_Tuchi
                If String.IsNullOrEmpty(prmTeacherId) = False Then
                    DataCopy(prmDB1, prmDB2, strUpdate, "JidoId IN (" & clsDB.JidoIdSqlEx(prmTeacherId) & ")", ClassIdMap, blnUseMap)
                Else
                    DataCopy(prmDB1, prmDB2, strUpdate, String.Empty, ClassIdMap, blnUseMap)
                End If
            Next

            '出欠簿の更新
            UpdateSyussekiBo()

            'D_JIDO_MANAGEMENT処理
            Dim SQL As New System.Text.StringBuilder
            ' Runs after all the copies, so the join sees the class and child rows just imported
            ' into prmDB2. DeleteAllData resets the same set of rows to Status 0.
            SQL.AppendLine("UPDATE D_JIDO_MANAGEMENT SET Status = 2")
            SQL.AppendLine("WHERE")
            SQL.AppendLine("    ManagementNo IN (")
            SQL.AppendLine("        SELECT")
            SQL.AppendLine("            A.ManagementNo")
            SQL.AppendLine("        FROM")
            SQL.AppendLine("            D_JIDO A")
            SQL.AppendLine("        INNER JOIN")
            SQL.AppendLine("            M_CLASS B")
            SQL.AppendLine("        ON")
            SQL.AppendLine("            B.TeacherId = " & clsUtil.gfncNullCnvStr(G_TeacherId))
            SQL.AppendLine("        INNER JOIN")
            SQL.AppendLine("            D_JIDO_CLASS C")
            SQL.AppendLine("        ON")
            SQL.AppendLine("            B.ClassId = C.ClassIdJido")
            SQL.AppendLine("        AND")
            SQL.AppendLine("            C.JidoId = A.JidoId")
            SQL.AppendLine("        WHERE")
            SQL.AppendLine("            0 = 0")
            SQL.AppendLine("        )")
            prmDB2.ExecuteServer(SQL.ToString)

        End If

    End Sub

    ''' <summary>
    ''' プログレスバーを進める
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Sub StepEnd()
        ' Shared callback that advances _Progress by one and lets the UI repaint through
        ' Application.DoEvents. It handles clsDB StepEnd events and is also called directly after
        ' each backup step. It does nothing when no progress form has been registered.
        If _Progress IsNot Nothing Then
            _Progress.CountUp()
            Application.DoEvents()
        End If
    End Sub


    ''' <summary>
    ''' ローカルからサーバーへの転送処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub LocalToServer(Optional ByVal frmProgress As F_Progress = Nothing)

        ' Each table advances the bar twice: once through ExportData's CountUp and once through
        ' ServerDB's StepEnd event, which is routed to StepEnd. For example, 10 tables across the
        ' six groups give a maximum of 20.
        If Not frmProgress Is Nothing Then
            frmProgress.Refresh()
            frmProgress.MaximumValue = (CS.clsCst.C_Tables_Sensei.Length _
                                        + CS.clsCst.C_Tables_Syuuan.Length _
                                        + CS.clsCst.C_Tables_Syuuan_Jido.Length _
                                        + CS.clsCst.C_Tables_Jido.Length _
                                        + CS.clsCst.C_Tables_Class.Length _
                                        + CS.clsCst.C_Tables_Tuchi.Length) * 2

            _Progress = frmProgress
        End If

        ' Only the server database runs in a transaction. All its data is deleted and the local
        ' data is copied back in, so a failure rolls the server back to its earlier content; the
        ' local database is only read.
        Dim LocalDB As New clsDB
        Dim ServerDB As New clsDB
        LocalDB.Connect(GL.Path.P_LOCALDB, False)
        ServerDB.Connect(GL.Path.P_ORIGINALDB, False)
        AddHandler ServerDB.StepEnd, AddressOf DataReadWrite.StepEnd
        Try
            ServerDB.BeginTransaction()
            '全データを削除
            ServerDB.DeleteData(False)
            ExportData(LocalDB, ServerDB, 書き出しタイプ.ローカルtoサーバー, String.Empty, frmProgress)

            ServerDB.Commit()
        Catch ex As Exception
            ServerDB.RollBack()
            Throw
        Finally
            ' Both connections are closed and _Progress is cleared whether or not the transfer
            ' succeeded.
            LocalDB.DisConnect(True)
            ServerDB.DisConnect(True)
            _Progress = Nothing
        End Try

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' データのバックアップ LANDB→PCDB / PCDB→ローカル(ユーザー領域)
    ''' </summary>
    ''' <returns>戻り値 True:成功</returns>
    ''' <history>
    ''' </history>
    Public Shared Function BackupData(ByVal prmTC As TC, Optional ByVal frmProgress As F_Progress = Nothing) As Boolean

        ' The shared progress field is cleared on every exit, a failed copy or export included.
        Try
            Return BackupDataMain(prmTC, frmProgress)
        Finally
            _Progress = Nothing
        End Try

    End Function

    ''' <summary>
    ''' There are two paths. If the user is not 教頭 and the LAN database is in local copy mode, an
    ''' export record is stamped into the local database and file copies are taken of the LAN
    ''' database (full backup) and of the local database (teacher backup). Otherwise a temporary
    ''' full copy is always taken, and for a teacher backup the tables are exported from it into a
    ''' fresh, compacted database file. The temporary copy is kept only when full backups are
    ''' enabled.
    ''' </summary>
    Private Shared Function BackupDataMain(ByVal prmTC As TC, ByVal frmProgress As F_Progress) As Boolean

        'バックアップ処理(LAN DB → PC DB)
        If Not prmTC.D_TC_INFO.TeacherKbn.ToString = 先生区分.教頭.ToID AndAlso GL.Path.P_LanDBFlg AndAlso G_LocalCopyMode Then
            If Not frmProgress Is Nothing Then
                frmProgress.Refresh()
                ' The maximum is one step for the export record plus one for each enabled backup:
                ' both flags at 1 give 3, both at 0 give 1, and a single flag gives 2.
                If G_BackupFlag = 1 AndAlso G_FullBackupFlag = 1 Then
                    frmProgress.MaximumValue = 3
                ElseIf G_BackupFlag = 0 AndAlso G_FullBackupFlag = 0 Then
                    frmProgress.MaximumValue = 1
                Else
                    frmProgress.MaximumValue = 2
                End If

                _Progress = frmProgress
            End If

            Dim LocalDB As New clsDB
            Dim PCDB As New clsDB
            Dim FullBackupPass As String
            Dim TeacherBackupPass As String
            LocalDB.Connect(GL.Path.P_LOCALDB, False)
            PCDB.Connect(GL.Path.P_ORIGINALDB, False)
            Try
                ' M_EXPORT is created and filled in LocalDB and committed before the file copies
                ' below, so the teacher backup copied from P_LOCALDB contains it.
                LocalDB.BeginTransaction()
                PCDB.BeginTransaction()
                CreateTableM_EXPORT(LocalDB, prmTC, 0, Nothing, String.Empty)
                StepEnd()
                LocalDB.Commit()
                PCDB.Commit()
            Catch ex As Exception
                LocalDB.RollBack()
                PCDB.RollBack()
                Throw
            Finally
                LocalDB.DisConnect(True)
                PCDB.DisConnect(True)
            End Try

            'フルバックアップ処理 LANDB→フルバックアップ
            If G_FullBackupFlag = 1 Then

                ' FullBackup(True) first deletes every earlier full backup except the newest one,
                ' so at most two remain after this copy.
                FullBackupPass = FullBackup(True)
                StepEnd()

            End If

            If G_BackupFlag = 1 Then
                'ローカル側にもバックアップ
                'ディレクトリを取ってくる
                TeacherBackupPass = TeacherBakcup(prmTC, GL.Path.P_LOCALDB, True)
                ' With blnDelete True, TeacherBakcup prunes older teacher backups and then copies
                ' the local database file as it is; the other path exports tables into a new file
                ' instead.
                StepEnd()
            End If

        Else

            ' With both backup kinds switched off, this path has nothing to do and reports success
            ' at once.
            If G_BackupFlag = 0 AndAlso G_FullBackupFlag = 0 Then
                Return True
            End If

            If Not frmProgress Is Nothing Then
                frmProgress.Refresh()
                If G_BackupFlag = 1 AndAlso G_FullBackupFlag = 1 Then
                    ' Twice the total table count, as the export and the destination StepEnd
                    ' event both advance the bar, plus one step for the full backup.
                    frmProgress.MaximumValue = (CS.clsCst.C_Tables_Sensei.Length _
                                                + CS.clsCst.C_Tables_Syuuan.Length _
                                                + CS.clsCst.C_Tables_Syuuan_Jido.Length _
                                                + CS.clsCst.C_Tables_Jido.Length _
                                                + CS.clsCst.C_Tables_Class.Length _
                                                + CS.clsCst.C_Tables_Tuchi.Length) * 2 + 1

                ElseIf G_BackupFlag = 1 Then
                    ' Teacher backup only: no full-backup step is counted, although a temporary
                    ' full copy is still made below.
                    frmProgress.MaximumValue = (CS.clsCst.C_Tables_Sensei.Length _
                                                + CS.clsCst.C_Tables_Syuuan.Length _
                                                + CS.clsCst.C_Tables_Syuuan_Jido.Length _
                                                + CS.clsCst.C_Tables_Jido.Length _
                                                + CS.clsCst.C_Tables_Class.Length _
                                                + CS.clsCst.C_Tables_Tuchi.Length) * 2

                Else
                    ' Full backup only: the copy is the single step.
                    frmProgress.MaximumValue = 1
                End If

                _Progress = frmProgress
            End If

            ' The full copy is made even when G_FullBackupFlag is 0, because the teacher backup is
            ' exported from it. It is deleted again near the end when full backups are off.
            Dim FullBackupPass As String = FullBackup(False)
            If G_FullBackupFlag = 1 Then
                StepEnd()
            End If

            '単一バックアップ処理
            If Not prmTC.D_TC_INFO.TeacherKbn.ToString = 先生区分.教頭.ToID AndAlso G_BackupFlag = 1 Then

                'ディレクトリを取ってくる
                Dim TeacherBackupPass As String = TeacherBakcup(prmTC, String.Empty, False)

                Dim FullBackupDB As New clsDB
                Dim TeacherBackupDB As New clsDB
                AddHandler TeacherBackupDB.StepEnd, AddressOf DataReadWrite.StepEnd

                Try

                    ' Creates an empty database file at the teacher backup path. In one
                    ' transaction, the M_EXPORT record is written into it and all of the teacher's
                    ' tables are exported (type 全て) from the full copy.
                    FullBackupDB.Connect(FullBackupPass, False)
                    clsDB.CreateDataBase(TeacherBackupPass)
                    TeacherBackupDB.Connect(TeacherBackupPass, False)
                    TeacherBackupDB.BeginTransaction()
                    If Not frmProgress Is Nothing Then
                        frmProgress.Refresh()
                    End If
                    CreateTableM_EXPORT(TeacherBackupDB, prmTC, 0, Nothing, String.Empty)
                    ExportData(FullBackupDB, TeacherBackupDB, 書き出しタイプ.全て, "", frmProgress)
                    TeacherBackupDB.Commit()
                    TeacherBackupDB.DisConnect(True)
                    FullBackupDB.DisConnect(True)

                Catch ex As Exception
                    ' On any failure both new files are deleted so no partial backup is left
                    ' behind, and the exception is rethrown to BackupData.
                    TeacherBackupDB.RollBack()
                    TeacherBackupDB.DisConnect(True)
                    FullBackupDB.DisConnect(True)
                    IO.File.Delete(TeacherBackupPass)
                    IO.File.Delete(FullBackupPass)
                    Throw
                End Try

                ' Compaction runs after the Try block has closed both connections.
                clsDB.Compact(TeacherBackupPass)

                'バックアップ用ファイル削除
                DeleteTeacherBackup(prmTC)

                '作成時間は、両者揃える
                Dim InfoFull As New IO.FileInfo(FullBackupPass)
                Dim InfoTeacher As New IO.FileInfo(TeacherBackupPass)
                ' Both files get the same current time for creation, access and write.
                ' GetBackupFiles sorts by CreationTime, so these files sort first, and pruning
                ' here and in later runs removes older files rather than these.
                Dim dtime As DateTime = System.DateTime.Now

                InfoFull.CreationTime = dtime
                InfoFull.LastAccessTime = dtime
                InfoFull.LastWriteTime = dtime

                InfoTeacher.CreationTime = dtime
                InfoTeacher.LastAccessTime = dtime
                InfoTeacher.LastWriteTime = dtime

            End If
            ' When full backups are on, the three newest FullBackup files are kept; otherwise the
            ' temporary copy made above is removed.
            If G_FullBackupFlag = 1 Then
                'フルバックアップ用ファイル削除
                DeleteBackupFile("FullBackup", 3)
            Else
                IO.File.Delete(FullBackupPass)
            End If
        End If

        _Progress = Nothing
        Return True
    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' フルバックアップファイルの作成
    ''' </summary>
    ''' <returns>フルバックアップファイルパス</returns>
    ''' <history>
    ''' </history>
    Private Shared Function FullBackup(ByVal blnDelete As Boolean) As String

        ' Copies the active database file into P_BackupPass. The copy is named FullBackup, then
        ' ten digits of month, day, hour, minute and second, then .db. Copy runs with overwrite
        ' on, so two runs in the same second give one file.
        Dim clsDB As New clsDB
        Dim FullBackupPass As String
        Dim strHeader As String = "FullBackup"

        ' With blnDelete, every existing full backup except index 0 (the newest in GetBackupFiles
        ' order) is deleted before the new copy is made.
        If blnDelete Then
            Dim lstFiles As List(Of System.IO.FileInfo) = GetBackupFiles(strHeader)
            '削除処理
            If lstFiles.Count >= 2 Then
                For i As Integer = 1 To lstFiles.Count - 1
                    lstFiles(i).Delete()
                Next
            End If
        End If

        FullBackupPass = IO.Path.Combine(GL.Path.P_BackupPass, strHeader & Now.ToString("MMddHHmmss") & ".db")
        Try
            ' The LAN database is copied when P_LanDBFlg is set, and the PC database otherwise.
            ' Files that clsUtil.FileIsCE reports as CE are locked during the copy, and the Unlock
            ' in Finally runs on every path, including when no lock was taken.
            If GL.Path.P_LanDBFlg Then
                If clsUtil.FileIsCE(GL.Path.P_LanDBPass) Then    ' 20150609 ローカル情報追加
                    clsDB.Lock(GL.Path.P_LanDBPass)
                End If
                IO.File.Copy(GL.Path.P_LanDBPass, FullBackupPass, True)
            Else
                If clsUtil.FileIsCE(GL.Path.P_DBPass) Then   ' 20150609 ローカル情報追加
                    clsDB.Lock(GL.Path.P_DBPass)
                End If
                IO.File.Copy(GL.Path.P_DBPass, FullBackupPass, True)
            End If
        Finally
            clsDB.Unlock()
        End Try

        Return FullBackupPass

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 指定番号のバックアップファイル削除処理の行頭文字
    ''' </summary>
    ''' <param name="strHeader">ヘッダー</param>
    ''' <param name="intSize">残すファイルの数</param>
    ''' <history>
    ''' </history>
    Private Shared Sub DeleteBackupFile(ByVal strHeader As String, ByVal intSize As Integer)

        '削除処理
        Dim lstFiles As List(Of System.IO.FileInfo) = GetBackupFiles(strHeader)
        If lstFiles.Count > intSize Then
            For i As Integer = intSize To lstFiles.Count - 1
                lstFiles(i).Delete()
            Next
        End If

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' ローカルのバックアップファイルの作成
    ''' </summary>
    ''' <param name="prmTC">先生クラス</param>
    ''' <param name="strDB">PC上のDB</param>
    ''' <param name="blnDelete">削除フラグ</param>
    ''' <returns>ローカルバックアップファイルパス</returns>
    ''' <history>
    ''' </history>
    Private Shared Function TeacherBakcup(ByVal prmTC As TC, ByVal strDB As String, ByVal blnDelete As Boolean) As String

        ' Returns the path for a new teacher backup in P_BackupPass, built from
        ' GetBackupFileName(prmTC, 1), a MMddHHmmss timestamp and .db. With blnDelete, files from
        ' index G_BackupSize - 1 onward are deleted first to make room for the one about to be
        ' written. For G_BackupSize 3 and five existing files, indices 2 to 4 are deleted and two
        ' remain. When strDB is given it is copied to the path; when empty, only the path is
        ' returned and the caller creates the file.
        Dim strBackupHeaderName As String = GetBackupFileName(prmTC, 1)
        Dim lstFiles As List(Of System.IO.FileInfo)
        If blnDelete Then
            lstFiles = GetBackupFiles(strBackupHeaderName)
            '削除処理
            If lstFiles.Count >= G_BackupSize Then
                For i As Integer = G_BackupSize - 1 To lstFiles.Count - 1
                    lstFiles(i).Delete()
                Next
            End If
        End If

        'サーバから直にバックアップ(TeacherDB)
        Dim TeacherBackupPass As String = IO.Path.Combine(GL.Path.P_BackupPass, strBackupHeaderName & Now.ToString("MMddHHmmss") & ".sdf")

        TeacherBackupPass = IO.Path.Combine(GL.Path.P_BackupPass, strBackupHeaderName & Now.ToString("MMddHHmmss") & ".db")
        If Not String.IsNullOrEmpty(strDB) Then
            IO.File.Copy(strDB, TeacherBackupPass, True)
        End If

        Return TeacherBackupPass

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' ローカルの以前のバックアップファイル削除
    ''' </summary>
    ''' <param name="prmTC">先生クラス</param>
    ''' <history>
    ''' </history>
    Private Shared Sub DeleteTeacherBackup(ByVal prmTC As TC)

        ' Runs after the new teacher backup exists, so it keeps G_BackupSize files. With
        ' G_BackupSize 3 and four files, only index 3, the oldest, is deleted. TeacherBakcup
        ' prunes before writing, so it keeps one file fewer.
        Dim lstFiles As List(Of System.IO.FileInfo)

        Dim strBackupHeaderName As String = GetBackupFileName(prmTC, 1)
        lstFiles = GetBackupFiles(strBackupHeaderName)
        '削除処理
        If lstFiles.Count > G_BackupSize Then
            For i As Integer = G_BackupSize To lstFiles.Count - 1
                lstFiles(i).Delete()
            Next
        End If

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' バックアップファイル名を取得
    ''' </summary>
    ''' <returns>戻り値のファイル名の後ろにDate.db/sdfが付く</returns>
    ''' <history>
    ''' </history>
    Public Shared Function GetBackupFileName(ByVal prmTC As TC, Optional ByVal backupflg As Integer = 0) As String
        'バックアップファイル名の前半部を取得
        If backupflg = 1 Then
            ' Builds the name prefix without timestamp or extension. backupflg 1 gives the name
            ' for writing: a homeroom teacher with exactly one class gets era, year, class and
            ' that class's teacher name, and anyone else gets era and their own name. Any other
            ' backupflg gives a search pattern with * after the era, which GetBackupFiles matches
            ' against both written forms.
            If prmTC.D_TC_INFO.TeacherKbn.ToString = 先生区分.学級担任.ToID AndAlso prmTC.L_TC_CLASS.LIST.Count = 1 Then
                Return G_Wareki & "_" & prmTC.L_TC_CLASS.LIST.Item(0).Nen & "年" & prmTC.L_TC_CLASS.LIST.Item(0).Kumi & "組_" & prmTC.L_TC_CLASS.LIST.Item(0).TeacherNm & "先生"
            Else
                Return G_Wareki & "_" & prmTC.D_TC_INFO.TeacherNm & "先生"
            End If
        Else
            Return G_Wareki & "_*" & prmTC.D_TC_INFO.TeacherNm & "先生"
        End If
    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 指定のバックアップファイルをリストで取得する
    ''' </summary>
    ''' <returns>指定バックアップファイルリスト</returns>
    ''' <history>
    ''' </history>
    Public Shared Function GetBackupFiles(ByVal prmFileName As String) As List(Of System.IO.FileInfo)

        ' Lists the .db files in P_BackupPass whose names start with prmFileName; because the
        ' pattern appends *, prmFileName may itself contain wildcards. If the directory does not
        ' exist, GetFiles throws.
        Dim lstFilesData As String() = IO.Directory.GetFiles(GL.Path.P_BackupPass, prmFileName & "*.db")
        Dim lstFiles As New List(Of System.IO.FileInfo)
        For Each itm As String In lstFilesData
            lstFiles.Add(New System.IO.FileInfo(itm))
        Next

        Dim f1 As IO.FileInfo
        Dim f2 As IO.FileInfo

        ' Exchange sort on CreationTime, newest first: each pair (i, j) with i < j is swapped when
        ' the earlier entry is older, so index 0 ends up newest, and equal times are not swapped.
        ' Every pruning step in this class relies on this order and deletes from a fixed index to
        ' the end.
        For i As Integer = 0 To lstFiles.Count - 2
            For j As Integer = i + 1 To lstFiles.Count - 1
                f1 = lstFiles(i)
                f2 = lstFiles(j)

                'ファイル作成時刻を比較
                If f1.CreationTime < f2.CreationTime Then
                    '作成時が新しい方を前にする

                    lstFiles(i) = f2
                    lstFiles(j) = f1

                End If
            Next
        Next

        Return lstFiles

    End Function

    ''' <summary>
    ''' バックアップ用ファイル書き込み可能検査
    ''' </summary>
    ''' <param name="prmTC">先生クラス</param>
    ''' <returns>書き込み可:True</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckAccessBackupFile(ByVal prmTC As TC) As Boolean

        ' Returns False if any file that the next TeacherBakcup pruning would delete (index
        ' G_BackupSize - 1 onward, newest first) is read-only, since FileInfo.Delete throws on
        ' such a file. The default pattern form covers both teacher backup name forms.
        Dim strHeader As String = GetBackupFileName(prmTC)
        Dim lstFiles As List(Of System.IO.FileInfo) = GetBackupFiles(strHeader)
        If lstFiles.Count >= G_BackupSize Then
            For i As Integer = G_BackupSize - 1 To lstFiles.Count - 1
                If lstFiles(i).IsReadOnly Then Return False
            Next
        End If
        Return True

    End Function


    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' テーブルのコピー
    ''' </summary>
    Public Shared Sub DataCopy(ByVal DB1 As clsDB, ByVal DB2 As clsDB, ByVal strTableName As String, ByVal strWhere As String, ByVal ClassIdMap As Hashtable, ByVal prmUseMap As Boolean)

        ' Copies one table's rows from DB1 to DB2, one INSERT per row. The SELECT is filtered by
        ' strWhere when it is given. Each INSERT names every source column, and values are written
        ' as SQL literals. The outer Try only rethrows.
        Try

            Dim sql As New System.Text.StringBuilder
            sql.AppendFormat("SELECT * FROM {0}", strTableName)
            If Not String.IsNullOrEmpty(strWhere) Then
                sql.AppendLine(" WHERE " & strWhere)
            End If

            Using dt As System.Data.DataTable = DB1.Fill(sql.ToString)
                For Each dr As DataRow In dt.Rows

                    Dim sbINSERT As New System.Text.StringBuilder
                    Dim i As Integer
                    Dim strValue As String
                    Dim datSysDate As DateTime

                    sbINSERT.Append("INSERT INTO " & strTableName & "(")

                    With dt

                        For i = 0 To .Columns.Count - 1
                            If Not i = 0 Then
                                sbINSERT.Append(",")
                            End If
                            ' StrConv with vbNarrow turns full-width characters in column names
                            ' into half-width ones, so the INSERT always uses narrow names.
                            sbINSERT.Append(StrConv(.Columns(i).ColumnName, vbNarrow))
                        Next

                        sbINSERT.Append(") VALUES (")

                        Dim blnSkipAllColumn As Boolean = False

                        For i = 0 To .Columns.Count - 1
                            If Not i = 0 Then
                                sbINSERT.Append(",")
                            End If
                            ' strValue is the value's text form, and ChangeTeacherId may rewrite
                            ' it. A False return means the ClassId could not be mapped, and the
                            ' whole row is skipped rather than inserted with the wrong class.
                            strValue = dr(i).ToString
                            If ChangeTeacherId(.Columns(i).ColumnName, strValue, ClassIdMap, prmUseMap) = False Then
                                blnSkipAllColumn = True
                                Exit For
                            End If

                            ' For the two save tables, the owner column is forced to the current
                            ' teacher, matching the SyoshikiMei filters elsewhere.
                            If strTableName = "M_GAKUSYU_YOSU_SAVE" OrElse strTableName = "M_GAKUSYU_YOSU_SUBJECT_SAVE" Then
                                If .Columns(i).ColumnName = "SyoshikiMei" Then
                                    strValue = G_TeacherId
                                End If
                            End If

                            ' DateTime columns, and Boolean columns when DB2 is not CE, are
                            ' formatted from dr(i) directly, so a rewritten strValue does not
                            ' affect them. Dates keep only the day part: yyyy/MM/dd for a CE
                            ' destination and yyyyMMdd otherwise. DBNull has empty text and is
                            ' written as Null.
                            If .Columns(i).DataType.Name = "DateTime" Then
                                If String.IsNullOrEmpty(dr(i).ToString) Then
                                    sbINSERT.Append("Null")
                                Else
                                    datSysDate = DirectCast(dr(i), DateTime)
                                    If DB2.IsCE() Then
                                        sbINSERT.Append("'" & datSysDate.ToString("yyyy/MM/dd") & "'")
                                    Else
                                        sbINSERT.Append("'" & datSysDate.ToString("yyyyMMdd") & "'")
                                    End If
                                End If
                            ' Outside CE, booleans are written as 1 when their text is True in any
                            ' case and 0 otherwise. On CE they fall through to the generic branch
                            ' and are inserted as quoted text.
                            ElseIf .Columns(i).DataType.Name = "Boolean" AndAlso Not DB2.IsCE() Then
                                If String.IsNullOrEmpty(dr(i).ToString) Then
                                    sbINSERT.Append("Null")
                                Else
                                    If dr(i).ToString.ToUpper = "TRUE" Then
                                        sbINSERT.Append("1")
                                    Else
                                        sbINSERT.Append("0")
                                    End If
                                End If
                            Else
                                ' Every other value is inserted as a quoted string with single
                                ' quotes doubled. An empty value becomes Null, so an empty-string
                                ' column arrives in DB2 as Null.
                                If String.IsNullOrEmpty(strValue) Then
                                    sbINSERT.Append("Null")
                                Else
                                    sbINSERT.Append("'" & strValue.Replace("'", "''") & "'")
                                End If
                            End If

                        Next

                        sbINSERT.Append(")")


                        ' A failing INSERT is ignored and the loop continues, so rejected rows,
                        ' such as duplicates, are dropped one at a time without ending the copy.
                        Try
                            If Not blnSkipAllColumn Then
                                DB2.Execute(sbINSERT.ToString, False)
                            End If

                        Catch ex As Exception
                            'トランザクション中にエラー出力すると、その後の処理が全て失敗するため、
                            'アレに止める

                        End Try

                    End With

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' テーブルのID変更の為の値を返す
    ''' </summary>
    Private Shared Function ChangeTeacherId(ByVal strColumn As String, ByRef strValue As String, ByVal ClassIdMap As Hashtable, ByVal prmUseMap As Boolean) As Boolean

        ' Rewrites strValue for ID columns and returns False only to drop a row. TeacherId becomes
        ' the current teacher ID. ClassIdJido and JidoId keep everything after their first 16
        ' characters and get the current teacher ID in front. For example, a 20-character source
        ' ID becomes G_TeacherId plus its last 4 characters, and an ID shorter than 16 characters
        ' makes Substring throw.
        Select Case strColumn
            Case "TeacherId"        'Jido
                strValue = G_TeacherId
            Case "ClassIdJido"      'Jido
                strValue = G_TeacherId & strValue.Substring(16)
            Case "ClassId"      '（週案不要）   現組
                ' ClassId goes through ClassIdMap only when the map is on and not Nothing; a key
                ' missing from the Hashtable returns Nothing, so the row is dropped. Without the
                ' map, IDs longer than 16 characters are re-prefixed like JidoId, and empty or
                ' shorter IDs are left unchanged.
                If prmUseMap AndAlso Not ClassIdMap Is Nothing Then
                    Dim ClassId As String = ClassIdMap.Item(strValue)
                    If String.IsNullOrEmpty(ClassId) Then
                        Return False
                    Else
                        strValue = ClassId
                    End If
                ElseIf Not String.IsNullOrEmpty(strValue) AndAlso strValue.Length > 16 Then
                    strValue = G_TeacherId & strValue.Substring(16)
                End If

            Case "JidoId"
                strValue = G_TeacherId & strValue.Substring(16)

        End Select

        Return True

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 指定クラスのインスタンス一覧を返すSELECT文のWHERE
    ''' </summary>
    Public Shared Function JidoIdSql(ByVal prmClassId As String) As String
        ' Returns a complete SELECT, not just a WHERE clause, listing the distinct children
        ' enrolled in prmClassId through D_JIDO_CLASS. Callers place it inside JidoId IN (...).
        Dim SQL As New System.Text.StringBuilder
        SQL.AppendLine("SELECT DISTINCT ")
        SQL.AppendLine("     JidoId")
        SQL.AppendLine("FROM ")
        SQL.AppendLine("     D_JIDO_CLASS")
        SQL.AppendLine("WHERE")
        SQL.AppendLine("     ClassIdJido = " & clsUtil.gfncNullCnvStr(prmClassId))

        Return SQL.ToString

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 専科の先生から受け渡された評価・評定の読み込み
    ''' </summary>
    ''' <param name="prmDB1">受け渡しデータ(専科の先生の書き出しファイル)</param>
    ''' <param name="prmDB2">担任の先生のDB</param>
    ''' <param name="prmJidoMap">児童の対応(key:専科側ID val:担任側ID)</param>
    ''' <param name="prmSubject">専科の先生が受け持つ教科</param>
    ''' <remarks>対応する児童の受け持ち教科の評価・評定を、専科の先生のデータに置き換える。</remarks>
    Public Shared Sub ImportSenkaData(ByVal prmDB1 As clsDB, ByVal prmDB2 As clsDB, ByVal prmJidoMap As Hashtable, ByVal prmSubject As List(Of Integer))

        ' For each evaluation table, subject and mapped child, the homeroom rows for that subject
        ' are deleted and the specialist's rows are inserted with JidoId changed to the
        ' homeroom-side ID. The column list and ? marks are built from dt.Columns in the same
        ' order as dr.ItemArray, so the parameters line up by position. Subjects not in prmSubject
        ' are left alone.
        For Each strTable As String In New String() {"D_AYUMI_HYOKA", "D_AYUMI_HYOTEI"}
            For Each SubjectCd As Integer In prmSubject
                For Each JidoId As String In prmJidoMap.Keys
                    Dim ToJidoId As String = CStr(prmJidoMap.Item(JidoId))

                    '担任側の評価・評定を削除（専科の先生が未入力ならクリアされる）
                    prmDB2.ExecuteParams("DELETE FROM " & strTable & " WHERE JidoId = ? AND SubjectCd = ?", ToJidoId, SubjectCd)

                    Using dt As DataTable = prmDB1.FillParams("SELECT * FROM " & strTable & " WHERE JidoId = ? AND SubjectCd = ?", JidoId, SubjectCd)
                        For Each dr As DataRow In dt.Rows
                            Dim lstColumn As New List(Of String)
                            Dim lstMark As New List(Of String)
                            For Each col As DataColumn In dt.Columns
                                lstColumn.Add(col.ColumnName)
                                lstMark.Add("?")
                            Next
                            dr("JidoId") = ToJidoId
                            prmDB2.ExecuteParams("INSERT INTO " & strTable & " (" & String.Join(",", lstColumn) & ") VALUES (" & String.Join(",", lstMark) & ")", dr.ItemArray)
                        Next
                    End Using
                Next
            Next
        Next

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' パスワードの検査（全角文字チェック用）
    ''' </summary>
    Public Shared Function CheckPassword(ByVal prmPassword As String) As Boolean

        ' Each character must fall in A–Z, a–z or 0–9 by string comparison; the first character
        ' outside those ranges returns False. An empty password returns True.
        Dim chrTarget As String
        For i As Integer = 0 To prmPassword.Length - 1
            chrTarget = prmPassword(i)
            If (chrTarget >= "A" AndAlso chrTarget <= "Z") OrElse (chrTarget >= "a" AndAlso chrTarget <= "z") OrElse (chrTarget >= "0" AndAlso chrTarget <= "9") Then
            Else
                Return False
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' クラスの重複をチェック
    ''' </summary>
    ''' <param name="prmDB1">TC_DB</param>
    ''' <param name="prmDB2">SY_DB</param>
    ''' <param name="prmSY">SY</param>
    ''' <param name="prmTC">TC</param>
    ''' <param name="prmTeacherId">先生ID</param>
    ''' <param name="objFrm">エラーダイアログ表示フォーム</param>
    ''' <param name="prmMsg">エラーダイアログ用説明文</param>
    ''' <returns>True：Duplicateなし</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckClassDuplicate(ByVal prmDB1 As clsDB, _
                                               ByVal prmDB2 As clsDB, _
                                               ByVal prmSY As SY, _
                                               ByVal prmTC As TC, _
                                               ByVal prmTeacherId As String, _
                                               ByVal objFrm As Form, _
                                               ByVal prmMsg As String) As Boolean

        ' Only homeroom teachers are checked. Each of the source teacher's local classes is
        ' compared with every class in the server database. A conflict is a server class of kind
        ' 学級 with the same year and class number whose teacher name differs from the current
        ' teacher's. The first conflict shows message 398 with that year and class and returns
        ' False. The local teacher list must hold at least one row for LIST(0).
        Dim TC_INFO_Local As New LIST_TC_INFO(prmDB1, prmTeacherId)
        Dim SenkaList As LIST_TC_SENKA
        Dim TC_INFO_Server As New LIST_TC_INFO(prmDB2)
        Dim TC_CLASS_1 As LIST_CL_INFO
        Dim TC_CLASS_2 As LIST_CL_INFO
        Dim TC_INFO As TC_INFO = TC_INFO_Local.LIST(0)

        SenkaList = New LIST_TC_SENKA(prmDB1, TC_INFO.TeacherId, 0)
        TC_CLASS_1 = New LIST_CL_INFO(prmDB1, TC_INFO.TeacherId)
        TC_CLASS_2 = New LIST_CL_INFO(prmDB2, True)


        For Each CL_INFO_1 As CL_INFO In TC_CLASS_1.LIST
            For Each CL_INFO_2 As CL_INFO In TC_CLASS_2.LIST
                Dim TC_ADDR As TC_INFO
                If prmTC.D_TC_INFO.TeacherKbn.ToString = 先生区分.学級担任.ToID Then
                    TC_ADDR = TC_INFO_Server.FindData(CL_INFO_2.TeacherId)
                    If (TC_ADDR.TeacherNm <> prmTC.D_TC_INFO.TeacherNm AndAlso CL_INFO_2.ClassKbn.ToString = クラス区分.学級.ToID) AndAlso (CL_INFO_1.Nen = CL_INFO_2.Nen AndAlso CL_INFO_1.Kumi = CL_INFO_2.Kumi) Then
                        ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.メッセージ398, CL_INFO_1.Nen.ToString & "年" & CL_INFO_1.Kumi & "組", prmMsg)
                        Return False
                    End If
                End If
            Next
        Next
        Return True

    End Function

    ''' <summary>
    ''' クラスIDのマップ
    ''' </summary>
    ''' <param name="prmDB1">コピー元TC_DB</param>
    ''' <param name="prmDB2">コピー先TC_DB</param>
    ''' <param name="prmTeacherId">コピー元チーチャーID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function MakeClassIdMap(ByVal prmDB1 As clsDB, ByVal prmDB2 As clsDB, ByVal prmTeacherId As String) As Hashtable

        ' Maps each source class ID to the current teacher's class with the same Nen and Kumi,
        ' taking the first match. If any source class has no match, Nothing is returned instead of
        ' a partial map, so callers must check for it. An empty source list gives an empty map,
        ' and a ClassId repeated in the source list makes Hashtable.Add throw.
        Dim TC_CLASSLocal As New LIST_TC_CLASS(prmDB1, prmTeacherId)
        Dim TC_CLASSServer As New LIST_TC_CLASS(prmDB2, G_TeacherId)

        '戻り値用
        Dim Ret As New Hashtable

        Dim IsMatched As Boolean
        For Each CLASSLocal As TC_CLASS In TC_CLASSLocal.LIST
            IsMatched = False
            For Each CLASSServer As TC_CLASS In TC_CLASSServer.LIST
                'クラスがみつかった
                If CLASSLocal.Nen = CLASSServer.Nen AndAlso CLASSLocal.Kumi = CLASSServer.Kumi Then
                    'マッピングデータとして記録
                    Ret.Add(CLASSLocal.ClassId, CLASSServer.ClassId)
                    IsMatched = True
                    Exit For
                End If
            Next

            'クラスが一つでもなければ理由を問わずアウトにしようか
            If Not IsMatched Then
                Return Nothing
            End If

        Next

        Return Ret

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' M_EXPORT テーブルへのレコード追加
    ''' </summary>
    ''' <param name="DB">DBクラス</param>
    ''' <param name="TC">TC</param>
    ''' <param name="prmType">0.全データ 1.指定クラスのデータ</param>
    ''' <param name="TC_CLASS">選択されたクラスデータ。クラス指定無ならNULL</param>
    ''' <param name="prmPassword">パスワード</param>
    ''' <remarks></remarks>
    Public Shared Sub CreateTableM_EXPORT(ByVal DB As clsDB, ByVal TC As TC, ByVal prmType As Integer, ByVal TC_CLASS As TC_CLASS, ByVal prmPassword As String)

        ' Creates M_EXPORT and inserts one row describing the export. With no TC_CLASS, the class
        ' fields are written as an empty ClassId, Nen -1 and an empty Kumi. WriteDate is display
        ' text with Japanese labels around month/day and hour:minute, not a sortable timestamp.
        ' The teacher ID written is always the global current one, not taken from TC.
        Dim sqlCreate As New System.Text.StringBuilder
        sqlCreate.AppendLine("CREATE TABLE M_EXPORT (")
        sqlCreate.AppendLine("     WriteDate      nvarchar(30)")
        sqlCreate.AppendLine("    ,TeacherId      nvarchar(20)")
        sqlCreate.AppendLine("    ,TeacherNm      nvarchar(20)")
        sqlCreate.AppendLine("    ,ExportType     tinyint")
        sqlCreate.AppendLine("    ,ClassId        nvarchar(20)")
        sqlCreate.AppendLine("    ,Nen            tinyint")
        sqlCreate.AppendLine("    ,Kumi           nvarchar(20)")
        sqlCreate.AppendLine("    ,Password       nvarchar(20)")
        sqlCreate.AppendLine("    ,Nendo          INTEGER")
        sqlCreate.AppendLine(")")
        DB.Execute(sqlCreate.ToString, False)

        Dim sqlInsert As New System.Text.StringBuilder
        Dim strWriteDate As String = Now.ToString("日付:MM/dd 時刻:HH:mm")

        sqlInsert.AppendLine("INSERT INTO M_EXPORT (")
        sqlInsert.AppendLine("     WriteDate ")
        sqlInsert.AppendLine("    ,TeacherId ")
        sqlInsert.AppendLine("    ,TeacherNm ")
        sqlInsert.AppendLine("    ,ExportType ")
        sqlInsert.AppendLine("    ,ClassId ")
        sqlInsert.AppendLine("    ,Nen ")
        sqlInsert.AppendLine("    ,Kumi ")
        sqlInsert.AppendLine("    ,Password ")
        sqlInsert.AppendLine("    ,Nendo ")
        sqlInsert.AppendLine(") VALUES (")
        sqlInsert.AppendLine("     " & clsUtil.gfncNullCnvStr(strWriteDate))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(G_TeacherId))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(TC.D_TC_INFO.TeacherNm))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvInt(prmType))
        If Not TC_CLASS Is Nothing Then
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(TC_CLASS.ClassId))
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvInt(TC_CLASS.Nen))
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(TC_CLASS.Kumi))
        Else
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(String.Empty))
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvInt(-1))
            sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(String.Empty))
        End If
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvStr(prmPassword))
        sqlInsert.AppendLine("    ," & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
        sqlInsert.AppendLine(")")

        DB.Execute(sqlInsert.ToString, False)

    End Sub

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' パスワード検査
    ''' </summary>
    ''' <param name="DB">DBクラス</param>
    ''' <param name="TeacherId">先生ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CheckPassword(ByVal DB As clsDB, ByVal TeacherId As String) As Boolean

        ' Looks up the stored password for TeacherId. A blank stored password, or one equal to the
        ' current teacher's password, passes without asking. Otherwise F_Password is shown, and
        ' any result other than OK returns False. If no M_SENSEI row matches, Rows(0) throws and
        ' the exception propagates.
        Try
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine("SELECT")
            SQL.AppendLine("     Password")
            SQL.AppendLine("FROM")
            SQL.AppendLine("     M_SENSEI")
            SQL.AppendLine("WHERE")
            SQL.AppendLine("     TeacherId = '" & Replace(TeacherId, "'", "''") & "'")

            Using dt As DataTable = DB.Fill(SQL.ToString)
                Dim Password = dt.Rows(0).Item("Password").ToString
                If Not String.IsNullOrWhiteSpace(Password) AndAlso Not Password = G_TC.D_TC_INFO.Password Then
                    Using frm As New F_Password
                        frm.strPassword = Password
                        If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                            Return False
                        End If
                    End Using
                End If

                Return True
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''-------------------------------------------------------------------------------
    ''' <summary>
    ''' 出欠簿について本日分の出欠を更新
    ''' </summary>
    ''' <history>
    ''' </history>
    Private Shared Sub UpdateSyussekiBo()


        '計画のみの更新
        '<予定反映>のクラスを抜粋
        G_TC.L_TC_YOTEI = New LIST_TC_YOTEI(G_DB, G_TeacherId)

        '先生クラス情報の取得
        If G_TC.D_TC_INFO.TeacherKbn.ToString = 先生区分.学級担任.ToID Then
            ' Works on the globals G_DB, G_TC and G_SY, not on the databases ImportData was given.
            ' For a homeroom teacher, new lists are built for each class and the term plan is
            ' written into the attendance book. Attendance values are then recalculated for each
            ' term FindList returns for the teacher's Gakisei, and the daily records and child
            ' info are saved; update flags are cleared only after the save.
            Dim TCN As New TCN(メニューNO.週案データ受け渡し, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, False)

            'クラス別処理
            For Each objTC_CLASS As TC_CLASS In G_TC.L_TC_CLASS.LIST
                Dim cnsClassId As String = objTC_CLASS.ClassId
                Dim LIST_JD_BASE As New LIST_JD_BASE(G_DB, G_TC, cnsClassId)
                Dim LIST_JD_INFO As New LIST_JD_INFO(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_D As New LIST_JD_SYUSSEKI_D(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_M As New LIST_JD_SYUSSEKI_M(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_S As New LIST_JD_SYUSSEKI_S(G_DB, cnsClassId)

                '計画を出欠簿に反映
                TCN.HanneiGakkiToSyussekiBo(cnsClassId, LIST_JD_BASE, LIST_JD_INFO, LIST_JD_SYUSSEKI_D, LIST_JD_SYUSSEKI_M, LIST_JD_SYUSSEKI_S)

                For Each objSY_GAKI As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    '出欠簿に出欠区分を入力
                    LIST_JD_INFO.CalcSyusekiVal(G_TC, objSY_GAKI.Gaki, String.Empty, cnsClassId, LIST_JD_BASE, LIST_JD_SYUSSEKI_S, LIST_JD_SYUSSEKI_M, LIST_JD_SYUSSEKI_D)
                Next

                '出欠簿の更新
                LIST_JD_SYUSSEKI_D.updateD_SYUSSEKI_D()
                LIST_JD_SYUSSEKI_D.ClearUpdFlg_D_SYUSSEKI_D()

                LIST_JD_INFO.updateD_JIDO_INFO()

            Next
        End If

        ' When attendance is entered per period, the teacher info is refreshed from the terms and
        ' saved to M_SENSEI in G_DB, between the two homeroom passes.
        If G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen).Syuseki = 出欠の記録入力方法.時間ごと.ToID Then
            '起動時に時限の日付で出欠簿の更新 2016/08/10
            Dim TCN As New TCN(メニューNO.週案データ受け渡し, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, False)
            TCN.HanneiGakkiToTcInfo(G_TC)

            G_TC.D_TC_INFO.updateM_SENSEI(G_DB)


        End If

        If G_TC.D_TC_INFO.TeacherKbn.ToString = 先生区分.学級担任.ToID Then
            ' Second homeroom pass, run after the first has saved its changes. New lists are built
            ' again, school events are applied through HanneiGyoujiyoteiToSyussekiBo, and values
            ' are recalculated and saved in the same order as the first pass.
            Dim TCN As New TCN(メニューNO.週案データ受け渡し, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, False)

            For Each objTC_CLASS As TC_CLASS In G_TC.L_TC_CLASS.LIST

                Dim cnsClassId As String = objTC_CLASS.ClassId
                Dim LIST_JD_BASE As New LIST_JD_BASE(G_DB, G_TC, cnsClassId)
                Dim LIST_JD_INFO As New LIST_JD_INFO(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_D As New LIST_JD_SYUSSEKI_D(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_M As New LIST_JD_SYUSSEKI_M(G_DB, cnsClassId)
                Dim LIST_JD_SYUSSEKI_S As New LIST_JD_SYUSSEKI_S(G_DB, cnsClassId)

                '予定を出欠簿に反映
                TCN.HanneiGyoujiyoteiToSyussekiBo(cnsClassId, LIST_JD_BASE, LIST_JD_INFO, LIST_JD_SYUSSEKI_D, LIST_JD_SYUSSEKI_M, LIST_JD_SYUSSEKI_S)

                For Each objSY_GAKI As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                    '出欠簿に出欠区分を入力
                    LIST_JD_INFO.CalcSyusekiVal(G_TC, objSY_GAKI.Gaki, String.Empty, cnsClassId, LIST_JD_BASE, LIST_JD_SYUSSEKI_S, LIST_JD_SYUSSEKI_M, LIST_JD_SYUSSEKI_D)
                Next

                '出欠簿の更新
                LIST_JD_SYUSSEKI_D.updateD_SYUSSEKI_D()
                LIST_JD_SYUSSEKI_D.ClearUpdFlg_D_SYUSSEKI_D()

                LIST_JD_INFO.updateD_JIDO_INFO()

            Next
        End If


    End Sub
    ''-------------------------------------------------------------------------------

    Public Enum 削除タイプ
        ''' <summary>
        ''' 全削除
        ''' </summary>
        ''' <remarks></remarks>
        全削除 = 0
        ''' <summary>
        ''' 先生を残す
        ''' </summary>
        ''' <remarks></remarks>
        先生を残す = 1
        ''' <summary>
        ''' 先生学級専科を残す
        ''' </summary>
        ''' <remarks></remarks>
        先生学級専科を残す = 2
        ' F_SenseiMenu's account deletion: the teacher's whole year goes.
        Type_Deleteyear = 全削除
    End Enum

    ''' <summary>
    ''' Chooses which table groups ExportData copies; ローカルtoサーバー is the only value that turns
    ''' CopyTable's map flag off.
    ''' </summary>
    Public Enum 書き出しタイプ
        ''' <summary>
        ''' 全て
        ''' </summary>
        ''' <remarks></remarks>
        全て = 0
        ''' <summary>
        ''' 週案のみ
        ''' </summary>
        ''' <remarks></remarks>
        週案のみ = 1
        ''' <summary>
        ''' 専科受け渡し
        ''' </summary>
        ''' <remarks></remarks>
        専科受け渡し = 2
        ''' <summary>
        ''' ローカルtoサーバー
        ''' </summary>
        ''' <remarks></remarks>
        ローカルtoサーバー = 3
    End Enum

    ''' <summary>
    ''' Chooses ImportData's path. 全て also copies M_SENSEI, 先生以外 skips it and takes over the source
    ''' teacher's info instead, and 週案のみ copies only weekly plan tables with ClassId mapping
    ''' switched on.
    ''' </summary>
    Public Enum 読み込みタイプ
        ''' <summary>
        ''' 全て
        ''' </summary>
        ''' <remarks></remarks>
        全て = 0
        ''' <summary>
        ''' 先生以外
        ''' </summary>
        ''' <remarks></remarks>
        先生以外 = 1
        ''' <summary>
        ''' 週案のみ
        ''' </summary>
        ''' <remarks></remarks>
        週案のみ = 2
    End Enum

End Class
