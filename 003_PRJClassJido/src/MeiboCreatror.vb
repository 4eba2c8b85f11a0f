' Loads class, grade and whole-school roster lists from a chosen SQLite database and turns a
' selected entry into a list of JidoInfo student records. SelectMeibo picks or rechecks a database
' path, stores it in _SDF with the load type, and calls one of LoadClassData1, LoadClassData2 or
' LoadClassData3 to fill the shared _LIST of MeiboItem entries. SetComboBox then puts a filtered
' view of _LIST into a combo box, and the caller passes the chosen MeiboItem to GetClassJidoData,
' GetGakunenJidoData or GetZenkoJidoData to read student rows. LoadHimozukeData and
' UpdateD_JIDO_MANAGEMENT work against P_ORIGINALDB through LIST_JD_MANAGEMENT, and that cached
' list changes how GetZenkoJidoData and UpdateD_JIDO_MANAGEMENT behave. Every database method
' opens the single _DB and closes it in a Finally block, so calls on one instance must not
' overlap.
Imports ComClass.clsComFunc
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL
Imports ComTeacher
Imports System.Text
Imports ComClass


''' <summary>
''' Holds one roster selection: the database path, its load type and the MeiboItem list built from
''' it. A single clsDB object is reused for all reads, while UpdateD_JIDO_MANAGEMENT writes through
''' a connection the caller supplies.
''' </summary>
Public Class MeiboCreatror

    Public Const C_DB_ZENKAN_MEIBO As String = "前年度児童名簿(全校管理).sdf"

#Region "列挙型"

    ''' <summary>
    ''' Source of the loaded roster; 未選択 is the value before any SelectMeibo call. The value picks
    ''' the LoadClassData method, the database each reader connects to, and which columns are copied
    ''' into JidoInfo.
    ''' </summary>
    Public Enum LoadDataType
        未選択
        今年度
        前年度
        全校管理
    End Enum

    ''' <summary>
    ''' Passed to SetComboBox to choose the filtering; クラス and 学年 each filter, while 全校管理 or any
    ''' other value adds every item of _LIST.
    ''' </summary>
    Public Enum ClassListType
        クラス = 1
        学年 = 2
        全校管理 = 3
    End Enum

#End Region


#Region "プロパティ"
    ''' <summary>
    ''' Must be set before LoadClassData1 runs, because that method reads C_TC.D_TC_INFO.TeacherKbn
    ''' to choose the database.
    ''' </summary>
    Public Property C_TC As ComTeacher.TC = Nothing

    ''' <summary>
    ''' Changing the type through this property clears _SDF, so the next 今年度 load or read falls back
    ''' to the default database instead of the file chosen earlier.
    ''' </summary>
    Public Property CurrentDataType As LoadDataType

        Get
            Return _LoadDataType
        End Get
        Set(value As LoadDataType)

            ' Only a real change resets the path; assigning the current value keeps _SDF as it is.
            If _LoadDataType <> value Then
                _LoadDataType = value
                _SDF = String.Empty
            End If
        End Set
    End Property

#End Region


#Region "定数、変数定義"
    ''' <summary>
    ''' One connection object shared by every method of the class; each method calls Connect itself
    ''' and calls DisConnect(True) in its Finally block.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Cache built by LoadHimozukeData from P_ORIGINALDB. While it is not Nothing, GetZenkoJidoData
    ''' returns its rows instead of querying _SDF and UpdateD_JIDO_MANAGEMENT returns True without
    ''' writing; LoadClassData3 empties it and drops it.
    ''' </summary>
    Private _L_JD_MANAGEMENT As ComClass.LIST_JD_MANAGEMENT = Nothing
    ''' <summary>
    ''' Folder of the last accepted database, used as the starting folder of the file dialog for
    ''' selections other than 全校管理 while the folder still exists.
    ''' </summary>
    Private _meiboPath As String = String.Empty
    Private _meiboFile As String = String.Empty
    ''' <summary>
    ''' Backing value for CurrentDataType; it is copied onto the MeiboItem and JidoInfo objects
    ''' built here and read by SetComboBox and the student readers.
    ''' </summary>
    Private _LoadDataType As LoadDataType = LoadDataType.未選択
    ''' <summary>
    ''' Path that the loaders and student readers connect to; it is empty until SelectMeibo accepts
    ''' a path and again after CurrentDataType changes.
    ''' </summary>
    Private _SDF As String = String.Empty

    ''' <summary>
    ''' Roster entries from the last load, in query order; SetComboBox and GetGakunenJidoData both
    ''' read it, so a load must come before them.
    ''' </summary>
    Private _LIST As New List(Of MeiboItem)

#End Region

    ''' <summary>
    ''' Creates the connection object once; nothing is opened until a method calls Connect.
    ''' </summary>
    Public Sub New()
        _DB = New ComLib.DB.clsDB
    End Sub

#Region "メソッド"

    ''' <summary>
    ''' With RefFlg True, asks the user for a database (a folder picker for 前年度, a file dialog
    ''' otherwise), checks it and writes the path back into DBPath; with RefFlg False, rechecks the
    ''' DBPath passed in. On success it records path and type and reloads _LIST through the matching
    ''' LoadClassData method. It returns False on cancel or a failed check, and an empty DBPath with
    ''' RefFlg False also clears _LIST.
    ''' </summary>
    Public Function SelectMeibo(ByVal objFrm As System.Windows.Forms.Form, ByVal RefFlg As Boolean, ByRef DBPath As String, ByVal prmLoadDataType As LoadDataType) As Boolean
        Dim appPath As String = String.Empty

        If RefFlg = True Then

            ' 前年度 picks a data folder through SelectHimawari rather than a file; an empty result
            ' counts as a cancel.
            If prmLoadDataType = LoadDataType.前年度 Then
                '前年度の保存場所を選択
                appPath = clsUtil.SelectHimawari(objFrm, "Data")

                If String.IsNullOrEmpty(appPath) Then
                    Return False
                End If
            Else
                ' # 2013/07/02 新ひまわり対応 ↓ -----
                '学年児童名簿選択ﾀﾞｲｱﾛｸﾞを生成
                Using dlgFileOPen As New OpenFileDialog

                    ' 全校管理 always starts at the desktop; other types start in the folder of the
                    ' previous selection if it still exists, otherwise in the dialog's default
                    ' folder.
                    If prmLoadDataType = LoadDataType.全校管理 Then
                        dlgFileOPen.InitialDirectory = clsUtil.GetDesktopDir() + "\"
                    Else
                        If IO.Directory.Exists(_meiboPath) Then
                            dlgFileOPen.InitialDirectory = _meiboPath
                        Else
                            dlgFileOPen.InitialDirectory = String.Empty
                        End If
                    End If

                    ' Both filters match only *.db; for 今年度 the label is replaced but the pattern
                    ' stays the same.
                    dlgFileOPen.Filter = "SQLite ﾃﾞｰﾀﾍﾞｰｽ|*.db"
                    dlgFileOPen.FilterIndex = 1

                    ' Only 全校管理 and 今年度 get a title; for 今年度 the title names the expected file
                    ' built from G_Nendo.
                    Select Case prmLoadDataType
                        Case LoadDataType.全校管理
                            dlgFileOPen.Title = "前年度児童名簿を選択してください。"
                        Case LoadDataType.今年度
                            dlgFileOPen.Filter = "db(*.db)|*.db"
                            dlgFileOPen.Title = clsGlobal.G_Nendo.ToString + "data.dbを選択してください。"
                    End Select

                    ' # 2014/12/18 各帳票の前年度名簿ロジック改修対応 ↓ -----
                    ''ダイアログの表示
                    If dlgFileOPen.ShowDialog <> DialogResult.OK Then
                        ' Cancelling the dialog returns False with the previous path, type and
                        ' list untouched.
                        Return False
                    End If

                    appPath = dlgFileOPen.FileName

                    ' The extension is checked again after the dialog, case-insensitively, so a
                    ' typed file name that is not .db is refused with a message.
                    If IO.Path.GetExtension(appPath).ToLower <> ".db" Then
                        ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.前後児童変換エラー, "ひまわり先生")
                        Return False
                    End If

                    Dim fileName As String = IO.Path.GetFileName(appPath)

                    Select Case prmLoadDataType
                        Case LoadDataType.全校管理
                            ' A 全校管理 file must hold an M_SYSTEM table whose Nendo equals G_Nendo;
                            ' CheckZennenJidoMeibo opens and closes _DB for this check.
                            If CheckZennenJidoMeibo(appPath) = False Then
                                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.前後児童データチェックエラー, "ひまわり先生" + clsGlobal.G_Nendo.ToString)
                                Return False
                            End If
                        Case LoadDataType.今年度
                            ' Only the file name is compared, in lower case, with G_Nendo followed
                            ' by data.db; with G_Nendo 7, a file named 7DATA.DB passes and
                            ' 7data_old.db is refused.
                            If fileName.ToLower <> clsGlobal.G_Nendo.ToString + "data.db" Then
                                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.指定ファイルエラー, clsGlobal.G_Nendo.ToString + "data.db")
                                Return False
                            End If
                        Case Else
                            Exit Select
                    End Select
                End Using

            End If

            ' Every picked path, a 前年度 folder included, goes through CheckDB; only バージョン不一致 and
            ' 登録年度異常 are refused, any other result is accepted and written back to DBPath.
            Dim ret As ComLib.DB.clsDB.チェック結果 = _DB.CheckDB(appPath)

            If (ret = ComLib.DB.clsDB.チェック結果.バージョン不一致 OrElse ret = ComLib.DB.clsDB.チェック結果.登録年度異常) Then
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度不一致エラー, clsGlobal.G_Nendo.ToString, clsGlobal.G_Nendo.ToString)
                Return False
            Else

                DBPath = appPath
            End If

        Else

            ' Reuse path: an empty DBPath means nothing was chosen yet, so the old list is cleared
            ' before returning False.
            If String.IsNullOrEmpty(DBPath) Then
                _LIST.Clear()
                Return False
            End If

            appPath = DBPath

            ' A saved path faces the same two refusals as a fresh pick, and a refusal here leaves
            ' DBPath as the caller passed it.
            Dim ret As ComLib.DB.clsDB.チェック結果 = _DB.CheckDB(appPath)

            If (ret = ComLib.DB.clsDB.チェック結果.バージョン不一致 OrElse ret = ComLib.DB.clsDB.チェック結果.登録年度異常) Then
                ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.clsMsg.メッセージID.年度不一致エラー, clsGlobal.G_Nendo.ToString, clsGlobal.G_Nendo.ToString)
                Return False
            End If
        End If

        ' State changes only after every check passes, so a refused path leaves the previous file,
        ' folder, type and list in place.
        _meiboFile = appPath
        _meiboPath = IO.Path.GetDirectoryName(appPath)
        _SDF = appPath
        ' The field is set directly, not through CurrentDataType, so _SDF just assigned above is
        ' not cleared again.
        _LoadDataType = prmLoadDataType
        ' # 2013/07/02 新ひまわり対応 ↑ -----
        _LIST.Clear()

        ' 未選択 matches no case, so _LIST stays empty while the method still returns True.
        Select Case prmLoadDataType
            Case LoadDataType.全校管理
                Call LoadClassData3()
            Case LoadDataType.前年度
                Call LoadClassData2()
            Case LoadDataType.今年度
                Call LoadClassData1()
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Fills _LIST with M_CLASS classes of Nen 1 to 6 joined to M_SENSEI, leaving out ClassKbn 2
    ''' and the current user's own TeacherId. Rows come newest Nendo first, then by ClassKbn and Nen
    ''' descending, then teacher and Kumi. It connects to P_ORIGINALDB when TeacherKbn is 2 or no
    ''' file is selected, otherwise to _SDF, and exceptions reach the caller after the connection is
    ''' closed.
    ''' </summary>
    Public Function LoadClassData1() As Boolean

#If True Then

        '処理終了ステータス
        Dim RET As Boolean = False

        Try
            ' Cleared before the query, so a failing query leaves an empty list rather than
            ' entries from the previous load.
            _LIST.Clear()

            Dim CmdSQL As New StringBuilder

            '2014/10/29 リストの不具合対応 ↓ -----
            CmdSQL.AppendLine("SELECT ")
            CmdSQL.AppendLine("     A.Nendo ")
            CmdSQL.AppendLine("    ,A.Nen ")
            CmdSQL.AppendLine("    ,A.Kumi ")
            CmdSQL.AppendLine("    ,B.TeacherNm ")
            CmdSQL.AppendLine("    ,A.ClassKbn ")
            CmdSQL.AppendLine("    ,A.ClassId ")
            CmdSQL.AppendLine("    ,B.TeacherId ")
            CmdSQL.AppendLine("FROM ")
            CmdSQL.AppendLine("     M_CLASS A")
            CmdSQL.AppendLine("INNER JOIN ")
            CmdSQL.AppendLine("     M_SENSEI B ")
            CmdSQL.AppendLine(" ON ")
            CmdSQL.AppendLine("     A.TeacherId = B.TeacherId ")
            CmdSQL.AppendLine("WHERE ")
            CmdSQL.AppendLine("     A.Nen BETWEEN 1 AND 6 ")
            CmdSQL.AppendLine("AND ")
            CmdSQL.AppendLine("     A.ClassKbn <> 2 ")
            CmdSQL.AppendLine("AND ")
            CmdSQL.AppendLine("     B.TeacherId <> " + clsUtil.gfncNullCnvStr(clsGlobal.G_TeacherId))
            CmdSQL.AppendLine("ORDER BY ")
            CmdSQL.AppendLine("     A.Nendo DESC ")
            CmdSQL.AppendLine("    ,A.ClassKbn ")
            CmdSQL.AppendLine("    ,A.Nen DESC ")
            ' For ClassKbn 0 the key is the constant '1', so those rows order only by Kumi; two
            ' ClassKbn 0 classes of Nen 3 with Kumi 1 and 2 stay in Kumi order whatever their
            ' teachers. For other ClassKbn values the TeacherId groups a teacher's classes before
            ' Kumi.
            CmdSQL.AppendLine("    ,CASE WHEN A.ClassKbn = 0 THEN '1' ELSE B.TeacherId END ")
            CmdSQL.AppendLine("    ,A.Kumi ")
            '2014/10/29 リストの不具合対応 ↑ -----

            If C_TC.D_TC_INFO.TeacherKbn = 2 OrElse String.IsNullOrEmpty(_SDF) Then
                ' TeacherKbn is checked first, so TeacherKbn 2 uses P_ORIGINALDB even when _SDF
                ' holds a path.
                _DB.Connect(GL.Path.P_ORIGINALDB, False)
            Else
                _DB.Connect(_SDF, False)
            End If

            Using DT As DataTable = _DB.Fill(CmdSQL.ToString)

                For Each dr As DataRow In DT.Rows

                    Dim item As New MeiboItem

                    item.TeacherId = dr.Item("TeacherId").ToString
                    item.ClassId = dr.Item("ClassId").ToString
                    item.Nendo = dr.Item("Nendo")
                    item.Nen = dr.Item("Nen")
                    item.Kumi = dr.Item("Kumi").ToString
                    item.ClassKbn = dr.Item("ClassKbn")
                    item.TeacherNm = dr.Item("TeacherNm").ToString
                    ' Each item carries the load type so SetComboBox and the student readers can
                    ' tell the source apart.
                    item.LoadDataType = Me._LoadDataType

                    _LIST.Add(item)

                Next
            End Using

            RET = True

        Catch ex As Exception
            ' The exception passes on unchanged while Finally still disconnects, so the method
            ' either returns True or throws.
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return RET
#End If

    End Function

    ''' <summary>
    ''' Runs the same class query as LoadClassData1 but always against _SDF, with no fallback to
    ''' P_ORIGINALDB and no use of C_TC, so _SDF must already hold the path, as SelectMeibo ensures
    ''' before calling it.
    ''' </summary>
    Public Function LoadClassData2() As Boolean
        '処理終了ステータス
        Dim RET As Boolean = False

        Try
            _LIST.Clear()

            Dim CmdSQL As New StringBuilder

            '2014/10/29 リストの不具合対応 ↓ -----
            CmdSQL.AppendLine("SELECT ")
            CmdSQL.AppendLine("     A.Nendo ")
            CmdSQL.AppendLine("    ,A.Nen ")
            CmdSQL.AppendLine("    ,A.Kumi ")
            CmdSQL.AppendLine("    ,B.TeacherNm ")
            CmdSQL.AppendLine("    ,A.ClassKbn ")
            CmdSQL.AppendLine("    ,A.ClassId ")
            CmdSQL.AppendLine("    ,B.TeacherId ")
            CmdSQL.AppendLine("FROM ")
            CmdSQL.AppendLine("     M_CLASS A")
            CmdSQL.AppendLine("INNER JOIN ")
            CmdSQL.AppendLine("     M_SENSEI B ")
            CmdSQL.AppendLine(" ON ")
            CmdSQL.AppendLine("     A.TeacherId = B.TeacherId ")
            CmdSQL.AppendLine("WHERE ")
            CmdSQL.AppendLine("     A.Nen BETWEEN 1 AND 6 ")
            CmdSQL.AppendLine("AND ")
            CmdSQL.AppendLine("     A.ClassKbn <> 2 ")
            CmdSQL.AppendLine("AND ")
            CmdSQL.AppendLine("     B.TeacherId <> " + clsUtil.gfncNullCnvStr(clsGlobal.G_TeacherId))
            CmdSQL.AppendLine("ORDER BY ")
            CmdSQL.AppendLine("     A.Nendo DESC ")
            CmdSQL.AppendLine("    ,A.ClassKbn ")
            CmdSQL.AppendLine("    ,A.Nen DESC ")
            CmdSQL.AppendLine("    ,CASE WHEN A.ClassKbn = 0 THEN '1' ELSE B.TeacherId END ")
            CmdSQL.AppendLine("    ,A.Kumi ")
            '2014/10/29 リストの不具合対応 ↑ -----

            _DB.Connect(_SDF, False)

            Using DT As DataTable = _DB.Fill(CmdSQL.ToString)

                For Each dr As DataRow In DT.Rows

                    Dim item As New MeiboItem

                    item.TeacherId = dr.Item("TeacherId").ToString
                    item.ClassId = dr.Item("ClassId").ToString
                    item.Nendo = dr.Item("Nendo")
                    item.Nen = dr.Item("Nen")
                    item.Kumi = dr.Item("Kumi").ToString
                    item.ClassKbn = dr.Item("ClassKbn")
                    item.TeacherNm = dr.Item("TeacherNm").ToString
                    item.LoadDataType = Me._LoadDataType

                    _LIST.Add(item)

                Next
            End Using

            RET = True

        Catch ex As Exception
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return RET
    End Function

    ''' <summary>
    ''' Accepts a database only if it has an M_SYSTEM table whose first row has a Nendo equal to
    ''' G_Nendo. It uses the shared _DB, and its Finally disconnects on every return path; it has no
    ''' Catch, so errors reach SelectMeibo.
    ''' </summary>
    Private Function CheckZennenJidoMeibo(ByVal strSDF As String) As Boolean

        Dim ret As Boolean = False

        Try

            _DB.Connect(strSDF, False)

            ' A file without M_SYSTEM is refused before any query runs.
            If _DB.IsExist("M_SYSTEM") = False Then
                Return False
            End If

            Dim sbSQL As New StringBuilder

            sbSQL.AppendLine("SELECT ")
            sbSQL.AppendLine("      Nendo ")
            sbSQL.AppendLine("FROM ")
            sbSQL.AppendLine("     M_SYSTEM ")

            Using dt As DataTable = _DB.Fill(sbSQL.ToString())
                ' Only the first row is compared; Nendo is read as text and converted with CInt,
                ' so a stored 7 with G_Nendo 7 passes and a stored 6 is refused.
                If CInt(dt.Rows(0).Item("Nendo").ToString) <> clsGlobal.G_Nendo Then
                    Return False
                End If

            End Using

            ret = True

        Finally
            _DB.DisConnect(True)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' For 全校管理 data, fills _LIST with one item per distinct Nendo and Nen pair in
    ''' M_SEITO_MANAGEMENT, newest first; these items get no ClassId, Kumi or teacher. It drops any
    ''' cached _L_JD_MANAGEMENT first, so afterwards GetZenkoJidoData reads _SDF again.
    ''' </summary>
    Public Function LoadClassData3() As Boolean

#If True Then

        ' The cached lists are emptied and the reference set to Nothing; with the field Nothing,
        ' GetZenkoJidoData queries _SDF and UpdateD_JIDO_MANAGEMENT performs its copy.
        If _L_JD_MANAGEMENT IsNot Nothing Then
            _L_JD_MANAGEMENT.LIST.Clear()
            _L_JD_MANAGEMENT.KEY1.Clear()
            _L_JD_MANAGEMENT.KEY2.Clear()
            _L_JD_MANAGEMENT = Nothing

        End If

        '処理終了ステータス
        Dim RET As Boolean = False

        Try
            _LIST.Clear()

            Dim CmdSQL As New StringBuilder

            ' DISTINCT reduces all student rows to their Nendo and Nen pairs; rows for Nendo 5 Nen
            ' 2 twice and Nendo 5 Nen 3 once give two items, Nen 3 first, then Nen 2.
            CmdSQL.AppendLine("SELECT DISTINCT ")
            CmdSQL.AppendLine("     Nendo AS Nendo ")
            CmdSQL.AppendLine("    ,Nen   AS Nen ")
            CmdSQL.AppendLine("FROM ")
            CmdSQL.AppendLine("     M_SEITO_MANAGEMENT ")
            CmdSQL.AppendLine("ORDER BY ")
            CmdSQL.AppendLine("     Nendo DESC ")
            CmdSQL.AppendLine("    ,Nen   DESC ")

            _DB.Connect(_SDF, False)

            Using DT As DataTable = _DB.Fill(CmdSQL.ToString)

                For Each dr As DataRow In DT.Rows

                    Dim item As New MeiboItem

                    item.Nendo = dr.Item("Nendo")
                    item.Nen = dr.Item("Nen")
                    item.LoadDataType = Me._LoadDataType

                    _LIST.Add(item)

                Next
            End Using

            RET = True

        Catch ex As Exception
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return RET
#End If

    End Function

    ''' <summary>
    ''' Builds _LIST from the grades found in LIST_JD_MANAGEMENT data of P_ORIGINALDB, loading and
    ''' caching that list on first use. With a cache present it reuses it, returning True only when
    ''' it has rows; without one it loads, keeps the list only when it is non-empty, and returns
    ''' False when there are no rows.
    ''' </summary>
    Public Function LoadHimozukeData() As Boolean

        Dim ret As Boolean = False

        If _L_JD_MANAGEMENT IsNot Nothing Then
            If _L_JD_MANAGEMENT.LIST.Count > 0 Then

                SetHimozukeGakunen()

                Return True
            End If

            ' A cached but empty list returns False without reloading and leaves _LIST as it was.
            Return False
        End If

        Try
            _DB.Connect(GL.Path.P_ORIGINALDB, False)

            ' The list is built while _DB is connected to P_ORIGINALDB; the Finally closes the
            ' connection after the return value is decided.
            _L_JD_MANAGEMENT = New LIST_JD_MANAGEMENT(_DB)

            If _L_JD_MANAGEMENT.LIST.Count > 0 Then

                SetHimozukeGakunen()

                Return True
            End If

            ' An empty result is not kept, so the next call loads again.
            _L_JD_MANAGEMENT = Nothing
        Finally
            _DB.DisConnect(True)
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Replaces _LIST with one item per grade that PickupGakunen returns for the year before
    ''' G_Nendo, each stamped with the current G_Nendo; with G_Nendo 7 it asks for year 6, and a
    ''' returned grade 2 becomes an item with Nendo 7 and Nen 2. Only Nendo and Nen are set, in the
    ''' order PickupGakunen returns them.
    ''' </summary>
    Private Sub SetHimozukeGakunen()

        Dim Nens() As Integer = _L_JD_MANAGEMENT.PickupGakunen(clsGlobal.G_Nendo - 1)

        _LIST.Clear()

        For Each nen As Integer In Nens

            Dim item As New MeiboItem
            item.Nendo = clsGlobal.G_Nendo
            item.Nen = nen

            _LIST.Add(item)
        Next

    End Sub
    ''' <summary>
    ''' Refills the combo box from _LIST by prmListType: クラス keeps only ClassKbn 0 items; 学年 keeps
    ''' one entry per Nen, and for 今年度 data also one per teacher and Nen among ClassKbn 1 items; any
    ''' other value adds every item. The box holds the same MeiboItem objects as _LIST, which
    ''' GetGakunenJidoData relies on.
    ''' </summary>
    Public Sub SetComboBox(ByVal objCmb As ComControl.ComClassicComboBox, ByVal prmListType As ClassListType)

        objCmb.Items.Clear()

        For Each dt As MeiboItem In _LIST

            If prmListType = ClassListType.クラス AndAlso dt.ClassKbn <> 0 Then
                '表示番号が学年の場合にクラス情報は除く
                Continue For
            End If

            If prmListType = ClassListType.学年 Then

                ' For 今年度 the 学年 view keeps only ClassKbn 0 and 1; other sources keep every
                ' ClassKbn.
                If _LoadDataType = LoadDataType.今年度 AndAlso dt.ClassKbn <> 0 AndAlso dt.ClassKbn <> 1 Then
                    Continue For
                End If

                Dim flg As Boolean = False

                ' The scan compares with what is already in the box: a ClassKbn 0 item is skipped
                ' when any earlier entry has the same Nen, so Nen 3 Kumi 1 is added and Nen 3 Kumi
                ' 2 is skipped. For 今年度 a ClassKbn 1 item is skipped only when an earlier entry
                ' has the same TeacherId and Nen; other sources never skip ClassKbn 1 items.
                For Each lst As MeiboItem In objCmb.Items
                    If dt.Nen = lst.Nen AndAlso dt.ClassKbn = 0 Then
                        flg = True
                    ElseIf Me._LoadDataType = LoadDataType.今年度 Then
                        If dt.TeacherId = lst.TeacherId AndAlso dt.Nen = lst.Nen AndAlso dt.ClassKbn <> 0 Then
                            flg = True
                        End If
                    End If
                Next

                If flg Then
                    Continue For
                End If

            End If

            ' ListType is written on the shared object, so the same MeiboItem in _LIST keeps the
            ' list type of the last box it was added to.
            dt.ListType = prmListType
            objCmb.Items.Add(dt)
        Next

    End Sub
    ''' <summary>
    ''' Reads the students of one class by MeiboItem.ClassId from D_JIDO joined to D_JIDO_CLASS,
    ''' ordered by MeiboNo, and maps each row to a JidoInfo. The selected item's Kumi is put in as a
    ''' constant column, so every returned row carries it. It connects to the default database for
    ''' 今年度 with no file selected, otherwise to _SDF; exceptions pass on after disconnecting.
    ''' </summary>
    Public Function GetClassJidoData(ByVal MeiboItem As MeiboItem) As List(Of JidoInfo)

        Dim ret As List(Of JidoInfo) = Nothing

        Try
            Dim sbSQL As New StringBuilder

            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      A.Name ")
            sbSQL.AppendLine("     ,A.FName ")
            sbSQL.AppendLine("     ,A.Sex ")
            ' Single quotes are doubled so the Kumi text stays one SQL literal; a Kumi of A'B
            ' becomes 'A''B'.
            sbSQL.AppendLine("     ,'" + Replace(MeiboItem.Kumi, "'", "''") + "' AS Kumi ")
            sbSQL.AppendLine("     ,B.MeiboNo AS SyusekiNo ")
            sbSQL.AppendLine("     ,A.Seinen AS Seinen ")
            sbSQL.AppendLine("     ,A.Seituki AS Seituki ")
            sbSQL.AppendLine("     ,A.Seihi AS Seihi ")
            sbSQL.AppendLine("     ,A.Tennen AS Tennen ")
            sbSQL.AppendLine("     ,A.Tentuki AS Tentuki ")
            sbSQL.AppendLine("     ,A.Tenhi AS Tenhi ")
            sbSQL.AppendLine("     ,A.Hogo AS Hogo ")
            sbSQL.AppendLine("     ,A.Kankei AS Kankei ")
            sbSQL.AppendLine("     ,A.Yubin AS Yubin ")
            sbSQL.AppendLine("     ,A.Adre AS Adre ")
            sbSQL.AppendLine("     ,A.Tel AS Tel ")
            sbSQL.AppendLine("     ,A.Fax AS Fax ")
            sbSQL.AppendLine("     ,A.Telkin1 AS Telkin1 ")
            sbSQL.AppendLine("     ,A.Telkin2 AS Telkin2 ")
            sbSQL.AppendLine("     ,A.Renraku AS Renraku ")
            sbSQL.AppendLine("     ,A.Family1 AS Family1 ")
            sbSQL.AppendLine("     ,A.FKankei1 AS FKankei1 ")
            sbSQL.AppendLine("     ,A.Family2 AS Family2 ")
            sbSQL.AppendLine("     ,A.FKankei2 AS FKankei2 ")
            sbSQL.AppendLine("     ,A.Family3 AS Family3 ")
            sbSQL.AppendLine("     ,A.FKankei3 AS FKankei3 ")
            sbSQL.AppendLine("     ,A.Family4 AS Family4 ")
            sbSQL.AppendLine("     ,A.FKankei4 AS FKankei4 ")
            sbSQL.AppendLine("     ,A.Family5 AS Family5 ")
            sbSQL.AppendLine("     ,A.FKankei5 AS FKankei5 ")
            sbSQL.AppendLine("     ,A.FMemo AS FMemo ")
            sbSQL.AppendLine("     ,A.RenkeiNo AS RenkeiNo ")
            sbSQL.AppendLine("     ,A.ManagementNo AS ManagementNo")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("      D_JIDO A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("      D_JIDO_CLASS B ")
            sbSQL.AppendLine(" ON ")
            ' The join needs ClassId to match both ClassId and ClassIdJido of D_JIDO_CLASS, plus
            ' the same JidoId.
            sbSQL.AppendLine("      A.ClassId = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("      A.ClassId = B.ClassIdJido ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("      A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" WHERE ")
            ' AppendFormat adds no line break, so the ORDER BY below follows on the same line; the
            ' spaces around each part keep the tokens apart.
            sbSQL.AppendFormat("    A.ClassId = '{0}' ", Replace(MeiboItem.ClassId, "'", "''"))
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      B.MeiboNo ")

            ret = New List(Of JidoInfo)

            ' The parameterless Connect is used only for 今年度 with no file chosen; every other case
            ' uses _SDF.
            If _LoadDataType = LoadDataType.今年度 AndAlso String.IsNullOrEmpty(_SDF) Then
                _DB.Connect()
            Else
                _DB.Connect(_SDF, False)
            End If

            Using DT As DataTable = _DB.Fill(sbSQL.ToString)

                For Each dr As DataRow In DT.Rows

                    Dim item As New JidoInfo

                    item.Kumi = dr.Item("Kumi").ToString
                    item.SyusekiNo = dr.Item("SyusekiNo")
                    item.Name = dr.Item("Name").ToString
                    item.Furigana = dr.Item("FName").ToString

                    ' Sex codes 1 and 2 become 男 and 女; any other code leaves Sex as the new
                    ' JidoInfo had it.
                    If dr.Item("Sex").ToString = "1" Then
                        item.Sex = "男"
                    ElseIf dr.Item("Sex").ToString = "2" Then
                        item.Sex = "女"
                    End If

                    ' The six numeric columns go through gfncNullDefInt; the rest are copied as
                    ' text, where ToString turns a DBNull cell into an empty string.
                    item.Seinen = clsUtil.gfncNullDefInt((dr.Item("Seinen").ToString))
                    item.Seituki = clsUtil.gfncNullDefInt(dr.Item("Seituki").ToString)
                    item.Seihi = clsUtil.gfncNullDefInt(dr.Item("Seihi").ToString)
                    item.Tennen = clsUtil.gfncNullDefInt(dr.Item("Tennen").ToString)
                    item.Tentuki = clsUtil.gfncNullDefInt(dr.Item("Tentuki").ToString)
                    item.Tenhi = clsUtil.gfncNullDefInt(dr.Item("Tenhi").ToString)
                    item.Hogo = dr.Item("Hogo").ToString
                    item.Kankei = dr.Item("Kankei").ToString
                    item.Yubin = dr.Item("Yubin").ToString
                    item.Adre = dr.Item("Adre").ToString
                    item.Tel = dr.Item("Tel").ToString
                    item.Fax = dr.Item("Fax").ToString
                    item.Telkin1 = dr.Item("Telkin1").ToString
                    item.Telkin2 = dr.Item("Telkin2").ToString
                    item.Renraku = dr.Item("Renraku").ToString
                    item.Family1 = dr.Item("Family1").ToString
                    item.FKankei1 = dr.Item("FKankei1").ToString
                    item.Family2 = dr.Item("Family2").ToString
                    item.FKankei2 = dr.Item("FKankei2").ToString
                    item.Family3 = dr.Item("Family3").ToString
                    item.FKankei3 = dr.Item("FKankei3").ToString
                    item.Family4 = dr.Item("Family4").ToString
                    item.FKankei4 = dr.Item("FKankei4").ToString
                    item.Family5 = dr.Item("Family5").ToString
                    item.FKankei5 = dr.Item("FKankei5").ToString
                    item.FMemo = dr.Item("FMemo").ToString
                    ' ManagementNo and RenkeiNo are always selected but copied only for 前年度 data.
                    If _LoadDataType = LoadDataType.前年度 Then
                        item.ManagementNo = dr.Item("ManagementNo").ToString
                        item.RenkeiNo = dr.Item("RenkeiNo").ToString
                    End If

                    item.LoadDataType = _LoadDataType
                    ret.Add(item)

                Next

            End Using

        Catch ex As Exception
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Collects students for every _LIST entry that goes with the chosen MeiboItem, running one
    ''' D_JIDO query per matching entry over a single connection, in _LIST order. A ClassKbn 0
    ''' selection takes every ClassKbn 0 entry of the same Nen; for 今年度 any other selection takes
    ''' every entry with the same Nen and TeacherId; in all remaining cases only the selected object
    ''' itself.
    ''' </summary>
    Public Function GetGakunenJidoData(ByVal MeiboItem As MeiboItem) As List(Of JidoInfo)

        Dim ret As List(Of JidoInfo) = Nothing

        Try
            ret = New List(Of JidoInfo)

            If _LoadDataType = LoadDataType.今年度 AndAlso String.IsNullOrEmpty(_SDF) Then
                _DB.Connect()
            Else
                _DB.Connect(_SDF, False)
            End If

            For Each Item As MeiboItem In _LIST

                ' Selecting a ClassKbn 0 entry for Nen 4 when _LIST holds Nen 4 Kumi 1 and Kumi 2
                ' with ClassKbn 0, plus a ClassKbn 1 entry of Nen 4, returns the Kumi 1 students,
                ' then the Kumi 2 students, and nothing of the ClassKbn 1 entry.
                If MeiboItem.ClassKbn = 0 Then
                    If Item.Nen <> MeiboItem.Nen Then
                        Continue For
                    End If
                    '表示番号は学年
                    If Item.ClassKbn <> 0 Then
                        Continue For
                    End If
                ElseIf _LoadDataType = LoadDataType.今年度 Then
                    If Item.Nen <> MeiboItem.Nen Then
                        '学年が違う情報は除く
                        Continue For
                    End If
                    If Item.TeacherId <> MeiboItem.TeacherId Then
                        '教諭が違う場合は除く
                        Continue For
                    End If
                Else
                    ' Reference comparison: the selection must be the very instance from _LIST, as
                    ' SetComboBox puts in the box, not an equal copy.
                    If Item IsNot MeiboItem Then
                        Continue For
                    End If
                End If

                Dim strSQL As New StringBuilder

                strSQL.AppendLine(" SELECT ")
                strSQL.AppendLine("      A.Name ")
                strSQL.AppendLine("     ,A.FName ")
                strSQL.AppendLine("     ,A.Sex ")
                ' Each query stamps the matching entry's own Kumi, so rows from different classes
                ' keep their own Kumi in the combined list.
                strSQL.AppendLine("     ,'" + Replace(Item.Kumi, "'", "''") + "' AS Kumi ")
                strSQL.AppendLine("     ,B.MeiboNo AS SyusekiNo ")
                strSQL.AppendLine("     ,A.Seinen AS Seinen ")
                strSQL.AppendLine("     ,A.Seituki AS Seituki ")
                strSQL.AppendLine("     ,A.Seihi AS Seihi ")
                strSQL.AppendLine("     ,A.Tennen AS Tennen ")
                strSQL.AppendLine("     ,A.Tentuki AS Tentuki ")
                strSQL.AppendLine("     ,A.Tenhi AS Tenhi ")
                strSQL.AppendLine("     ,A.Hogo AS Hogo ")
                strSQL.AppendLine("     ,A.Kankei AS Kankei ")
                strSQL.AppendLine("     ,A.Yubin AS Yubin ")
                strSQL.AppendLine("     ,A.Adre AS Adre ")
                strSQL.AppendLine("     ,A.Tel AS Tel ")
                strSQL.AppendLine("     ,A.Fax AS Fax ")
                strSQL.AppendLine("     ,A.Telkin1 AS Telkin1 ")
                strSQL.AppendLine("     ,A.Telkin2 AS Telkin2 ")
                strSQL.AppendLine("     ,A.Renraku AS Renraku ")
                strSQL.AppendLine("     ,A.Family1 AS Family1 ")
                strSQL.AppendLine("     ,A.FKankei1 AS FKankei1 ")
                strSQL.AppendLine("     ,A.Family2 AS Family2 ")
                strSQL.AppendLine("     ,A.FKankei2 AS FKankei2 ")
                strSQL.AppendLine("     ,A.Family3 AS Family3 ")
                strSQL.AppendLine("     ,A.FKankei3 AS FKankei3 ")
                strSQL.AppendLine("     ,A.Family4 AS Family4 ")
                strSQL.AppendLine("     ,A.FKankei4 AS FKankei4 ")
                strSQL.AppendLine("     ,A.Family5 AS Family5 ")
                strSQL.AppendLine("     ,A.FKankei5 AS FKankei5 ")
                strSQL.AppendLine("     ,A.FMemo AS FMemo ")
                strSQL.AppendLine("     ,A.ManagementNo AS ManagementNo ")
                strSQL.AppendLine("     ,A.RenkeiNo AS RenkeiNo ")
                strSQL.AppendLine(" FROM ")
                strSQL.AppendLine("      D_JIDO A ")
                strSQL.AppendLine(" INNER JOIN ")
                strSQL.AppendLine("      D_JIDO_CLASS B ")
                strSQL.AppendLine(" ON ")
                strSQL.AppendLine("      A.ClassId = B.ClassId ")
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("      A.ClassId = B.ClassIdJido ")
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("      A.JidoId = B.JidoId ")
                strSQL.AppendLine(" WHERE ")
                strSQL.AppendFormat("    A.ClassId = '{0}' ", Replace(Item.ClassId, "'", "''"))
                strSQL.AppendLine(" ORDER BY ")
                strSQL.AppendLine("      B.MeiboNo ")

                ' Each query reuses the connection opened before the loop; Finally closes it once
                ' after all entries.
                Using DT As DataTable = _DB.Fill(strSQL.ToString)

                    For Each dr As DataRow In DT.Rows

                        Dim item2 As New JidoInfo

                        item2.Kumi = dr.Item("Kumi").ToString
                        item2.SyusekiNo = dr.Item("SyusekiNo")
                        item2.Name = dr.Item("Name").ToString
                        item2.Furigana = dr.Item("FName").ToString

                        If dr.Item("Sex").ToString = "1" Then
                            item2.Sex = "男"
                        ElseIf dr.Item("Sex").ToString = "2" Then
                            item2.Sex = "女"
                        End If

                        item2.Seinen = clsUtil.gfncNullDefInt((dr.Item("Seinen").ToString))
                        item2.Seituki = clsUtil.gfncNullDefInt(dr.Item("Seituki").ToString)
                        item2.Seihi = clsUtil.gfncNullDefInt(dr.Item("Seihi").ToString)
                        item2.Tennen = clsUtil.gfncNullDefInt(dr.Item("Tennen").ToString)
                        item2.Tentuki = clsUtil.gfncNullDefInt(dr.Item("Tentuki").ToString)
                        item2.Tenhi = clsUtil.gfncNullDefInt(dr.Item("Tenhi").ToString)
                        item2.Hogo = dr.Item("Hogo").ToString
                        item2.Kankei = dr.Item("Kankei").ToString
                        item2.Yubin = dr.Item("Yubin").ToString
                        item2.Adre = dr.Item("Adre").ToString
                        item2.Tel = dr.Item("Tel").ToString
                        item2.Fax = dr.Item("Fax").ToString
                        item2.Telkin1 = dr.Item("Telkin1").ToString
                        item2.Telkin2 = dr.Item("Telkin2").ToString
                        item2.Renraku = dr.Item("Renraku").ToString
                        item2.Family1 = dr.Item("Family1").ToString
                        item2.FKankei1 = dr.Item("FKankei1").ToString
                        item2.Family2 = dr.Item("Family2").ToString
                        item2.FKankei2 = dr.Item("FKankei2").ToString
                        item2.Family3 = dr.Item("Family3").ToString
                        item2.FKankei3 = dr.Item("FKankei3").ToString
                        item2.Family4 = dr.Item("Family4").ToString
                        item2.FKankei4 = dr.Item("FKankei4").ToString
                        item2.Family5 = dr.Item("Family5").ToString
                        item2.FKankei5 = dr.Item("FKankei5").ToString
                        item2.FMemo = dr.Item("FMemo").ToString
                        If _LoadDataType = LoadDataType.前年度 Then
                            item2.ManagementNo = dr.Item("ManagementNo").ToString
                            item2.RenkeiNo = dr.Item("RenkeiNo").ToString
                        End If

                        item2.LoadDataType = _LoadDataType
                        ret.Add(item2)

                    Next

                End Using

            Next

        Catch ex As Exception
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return ret

    End Function
    ''' <summary>
    ''' Returns 全校管理 students for the chosen item. When the LIST_JD_MANAGEMENT cache from
    ''' LoadHimozukeData exists, it converts every cached row without reading MeiboItem; otherwise
    ''' it queries M_SEITO_MANAGEMENT in _SDF for the item's Nendo and Nen, ordered by Kumi then
    ''' MeiboNo. Every result is marked 全校管理.
    ''' </summary>
    Public Function GetZenkoJidoData(ByVal MeiboItem As MeiboItem) As List(Of JidoInfo)

        Dim ret As New List(Of JidoInfo)

        ' The cached path opens no connection and returns all cached rows, not just those of
        ' MeiboItem.Nen.
        If _L_JD_MANAGEMENT IsNot Nothing Then

            For Each DifInfo As ComClass.JD_MANAGEMENT In _L_JD_MANAGEMENT.LIST
                Dim item As New JidoInfo

                item.Nen = DifInfo.Nen
                item.Kumi = DifInfo.Kumi
                item.SyusekiNo = DifInfo.SyusekiNo
                item.Name = DifInfo.Name
                item.Furigana = DifInfo.FName

                If DifInfo.Sex = "1" Then
                    item.Sex = "男"
                ElseIf DifInfo.Sex = "2" Then
                    item.Sex = "女"
                End If

                item.ManagementNo = DifInfo.ManagementNo
                item.Seinen = DifInfo.Seinen
                item.Seituki = DifInfo.Seituki
                item.Seihi = DifInfo.Seihi
                item.Tennen = DifInfo.Tennen
                item.Tentuki = DifInfo.Tentuki
                item.Tenhi = DifInfo.Tenhi
                item.Hogo = DifInfo.Hogo
                item.Kankei = DifInfo.Kankei
                item.Yubin = DifInfo.Yubin
                item.Adre = DifInfo.Adre
                item.Tel = DifInfo.Tel
                item.Fax = DifInfo.Fax
                item.Telkin1 = DifInfo.Telkin1
                item.Telkin2 = DifInfo.Telkin2
                item.Renraku = DifInfo.Renraku
                item.Family1 = DifInfo.Family1
                item.FKankei1 = DifInfo.FKankei1
                item.Family2 = DifInfo.Family2
                item.FKankei2 = DifInfo.FKankei2
                item.Family3 = DifInfo.Family3
                item.FKankei3 = DifInfo.FKankei3
                item.Family4 = DifInfo.Family4
                item.FKankei4 = DifInfo.FKankei4
                item.Family5 = DifInfo.Family5
                item.FKankei5 = DifInfo.FKankei5
                item.FMemo = DifInfo.FMemo
                item.RenkeiNo = DifInfo.RenkeiNo

                item.LoadDataType = LoadDataType.全校管理

                ret.Add(item)
            Next

            Return ret
        End If

        Try
            _DB.Connect(_SDF, False)

            Dim strSQL As New StringBuilder

            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      Nen")
            strSQL.AppendLine("     ,Kumi")
            strSQL.AppendLine("     ,MeiboNo")
            strSQL.AppendLine("     ,Name")
            strSQL.AppendLine("     ,FName")
            strSQL.AppendLine("     ,Sex")
            strSQL.AppendLine("     ,ManagementNo ")
            strSQL.AppendLine("     ,Seinen ")
            strSQL.AppendLine("     ,Seituki ")
            strSQL.AppendLine("     ,Seihi ")
            strSQL.AppendLine("     ,Tennen ")
            strSQL.AppendLine("     ,Tentuki ")
            strSQL.AppendLine("     ,Tenhi ")
            strSQL.AppendLine("     ,Hogo ")
            strSQL.AppendLine("     ,Kankei ")
            strSQL.AppendLine("     ,Yubin ")
            strSQL.AppendLine("     ,Adre ")
            strSQL.AppendLine("     ,Tel ")
            strSQL.AppendLine("     ,Fax ")
            strSQL.AppendLine("     ,Telkin1 ")
            strSQL.AppendLine("     ,Telkin2 ")
            strSQL.AppendLine("     ,Renraku ")
            strSQL.AppendLine("     ,Family1 ")
            strSQL.AppendLine("     ,FKankei1 ")
            strSQL.AppendLine("     ,Family2 ")
            strSQL.AppendLine("     ,FKankei2 ")
            strSQL.AppendLine("     ,Family3 ")
            strSQL.AppendLine("     ,FKankei3 ")
            strSQL.AppendLine("     ,Family4 ")
            strSQL.AppendLine("     ,FKankei4 ")
            strSQL.AppendLine("     ,Family5 ")
            strSQL.AppendLine("     ,FKankei5 ")
            strSQL.AppendLine("     ,FMemo ")
            strSQL.AppendLine("     ,RenkeiNo ")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     M_SEITO_MANAGEMENT ")
            strSQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every real condition follow with AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' Nendo and Nen are appended as numbers; an item with Nendo 6 and Nen 2 gives Nendo =
            ' 6 and Nen = 2.
            strSQL.AppendLine("     Nendo = " + MeiboItem.Nendo.ToString)
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nen = " + MeiboItem.Nen.ToString)
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      Kumi ")
            strSQL.AppendLine("     ,MeiboNo ")

            Using DT As DataTable = _DB.Fill(strSQL.ToString)

                For Each dr As DataRow In DT.Rows

                    Dim item As New JidoInfo

                    item.Nen = clsUtil.gfncNullDefInt(dr.Item("Nen").ToString)
                    item.Kumi = dr.Item("Kumi").ToString
                    ' The MeiboNo column becomes SyusekiNo in the result, matching what the other
                    ' readers take from B.MeiboNo.
                    item.SyusekiNo = clsUtil.gfncNullDefInt(dr.Item("MeiboNo").ToString)
                    item.Name = dr.Item("Name").ToString
                    item.Furigana = dr.Item("FName").ToString
                    ' Sex is first copied raw and then replaced for codes 1 and 2, so any other
                    ' code stays as stored.
                    item.Sex = dr.Item("Sex").ToString

                    If dr.Item("Sex").ToString = "1" Then
                        item.Sex = "男"
                    ElseIf dr.Item("Sex").ToString = "2" Then
                        item.Sex = "女"
                    End If

                    item.ManagementNo = dr.Item("ManagementNo").ToString
                    item.Seinen = clsUtil.gfncNullDefInt(dr.Item("Seinen").ToString)
                    item.Seituki = clsUtil.gfncNullDefInt(dr.Item("Seituki").ToString)
                    item.Seihi = clsUtil.gfncNullDefInt(dr.Item("Seihi").ToString)
                    item.Tennen = clsUtil.gfncNullDefInt(dr.Item("Tennen").ToString)
                    item.Tentuki = clsUtil.gfncNullDefInt(dr.Item("Tentuki").ToString)
                    item.Tenhi = clsUtil.gfncNullDefInt(dr.Item("Tenhi").ToString)
                    item.Hogo = dr.Item("Hogo").ToString
                    item.Kankei = dr.Item("Kankei").ToString
                    item.Yubin = dr.Item("Yubin").ToString
                    item.Adre = dr.Item("Adre").ToString
                    item.Tel = dr.Item("Tel").ToString
                    item.Fax = dr.Item("Fax").ToString
                    item.Telkin1 = dr.Item("Telkin1").ToString
                    item.Telkin2 = dr.Item("Telkin2").ToString
                    item.Renraku = dr.Item("Renraku").ToString
                    item.Family1 = dr.Item("Family1").ToString
                    item.FKankei1 = dr.Item("FKankei1").ToString
                    item.Family2 = dr.Item("Family2").ToString
                    item.FKankei2 = dr.Item("FKankei2").ToString
                    item.Family3 = dr.Item("Family3").ToString
                    item.FKankei3 = dr.Item("FKankei3").ToString
                    item.Family4 = dr.Item("Family4").ToString
                    item.FKankei4 = dr.Item("FKankei4").ToString
                    item.Family5 = dr.Item("Family5").ToString
                    item.FKankei5 = dr.Item("FKankei5").ToString
                    item.FMemo = dr.Item("FMemo").ToString
                    item.RenkeiNo = dr.Item("RenkeiNo").ToString

                    item.LoadDataType = LoadDataType.全校管理

                    ret.Add(item)

                Next

            End Using

        Catch ex As Exception
            Throw
        Finally
            _DB.DisConnect(True)
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Copies every M_SEITO_MANAGEMENT row from _SDF into P_ORIGINALDB through LIST_JD_MANAGEMENT
    ''' on the connection passed as CDB. It reads all rows and closes _DB first, then opens CDB,
    ''' calls SetDeleteFlag, feeds each row through SetData and writes in one transaction, rolling
    ''' back and rethrowing on failure. When the LoadHimozukeData cache exists it writes nothing and
    ''' returns True.
    ''' </summary>
    Public Function UpdateD_JIDO_MANAGEMENT(ByVal CDB As ComLib.DB.clsDB) As Boolean

        ' A cached list means the data in use was loaded from P_ORIGINALDB, so nothing is copied
        ' into it.
        If _L_JD_MANAGEMENT IsNot Nothing Then
            Return True
        End If

        Dim RET As Boolean = False
        Dim DT As DataTable = Nothing

        Try
            _DB.Connect(_SDF, False)

            Dim SQL As New StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      Nendo ")
            SQL.AppendLine("     ,Nen")
            SQL.AppendLine("     ,Kumi")
            SQL.AppendLine("     ,MeiboNo")
            SQL.AppendLine("     ,Name")
            SQL.AppendLine("     ,FName")
            SQL.AppendLine("     ,Sex")
            SQL.AppendLine("     ,ManagementNo ")
            SQL.AppendLine("     ,Seinen ")
            SQL.AppendLine("     ,Seituki ")
            SQL.AppendLine("     ,Seihi ")
            SQL.AppendLine("     ,Tennen ")
            SQL.AppendLine("     ,Tentuki ")
            SQL.AppendLine("     ,Tenhi ")
            SQL.AppendLine("     ,Hogo ")
            SQL.AppendLine("     ,Kankei ")
            SQL.AppendLine("     ,Yubin ")
            SQL.AppendLine("     ,Adre ")
            SQL.AppendLine("     ,Tel ")
            SQL.AppendLine("     ,Fax ")
            SQL.AppendLine("     ,Telkin1 ")
            SQL.AppendLine("     ,Telkin2 ")
            SQL.AppendLine("     ,Renraku ")
            SQL.AppendLine("     ,Family1 ")
            SQL.AppendLine("     ,FKankei1 ")
            SQL.AppendLine("     ,Family2 ")
            SQL.AppendLine("     ,FKankei2 ")
            SQL.AppendLine("     ,Family3 ")
            SQL.AppendLine("     ,FKankei3 ")
            SQL.AppendLine("     ,Family4 ")
            SQL.AppendLine("     ,FKankei4 ")
            SQL.AppendLine("     ,Family5 ")
            SQL.AppendLine("     ,FKankei5 ")
            SQL.AppendLine("     ,FMemo ")
            SQL.AppendLine("     ,RenkeiNo ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_SEITO_MANAGEMENT ")
            SQL.AppendLine(" WHERE ")
            ' No real filter follows 0 = 0, so every year and grade is copied.
            SQL.AppendLine("     0 = 0 ")

            ' DT stays readable after the Finally disconnects because a filled DataTable holds its
            ' rows in memory.
            DT = _DB.Fill(SQL.ToString)

        Finally
            _DB.DisConnect(True)
        End Try

        Try
            ' The source read is finished and closed before CDB is opened on P_ORIGINALDB, so _DB
            ' and CDB are not held open together here.
            CDB.Connect(GL.Path.P_ORIGINALDB, False)

            Try
                Dim JD_MEMENT As New LIST_JD_MANAGEMENT(CDB)

                ' SetDeleteFlag is called on the freshly loaded list before any SetData, and
                ' outside the transaction that begins further down.
                JD_MEMENT.SetDeleteFlag()

                For Each dr As DataRow In DT.Rows

                    Dim da As New ComClass.JD_MANAGEMENT

                    ' Numeric columns go through gfncNullDefInt and MeiboNo is stored as
                    ' SyusekiNo, the same mapping GetZenkoJidoData uses when reading.
                    da.Nendo = clsUtil.gfncNullDefInt(dr.Item("Nendo").ToString)
                    da.Nen = clsUtil.gfncNullDefInt(dr.Item("Nen").ToString)
                    da.Kumi = dr.Item("Kumi").ToString
                    da.SyusekiNo = clsUtil.gfncNullDefInt(dr.Item("MeiboNo").ToString)
                    da.Name = dr.Item("Name").ToString
                    da.FName = dr.Item("FName").ToString
                    da.Sex = dr.Item("Sex").ToString
                    da.ManagementNo = dr.Item("ManagementNo").ToString
                    da.Seinen = clsUtil.gfncNullDefInt(dr.Item("Seinen").ToString)
                    da.Seituki = clsUtil.gfncNullDefInt(dr.Item("Seituki").ToString)
                    da.Seihi = clsUtil.gfncNullDefInt(dr.Item("Seihi").ToString)
                    da.Tennen = clsUtil.gfncNullDefInt(dr.Item("Tennen").ToString)
                    da.Tentuki = clsUtil.gfncNullDefInt(dr.Item("Tentuki").ToString)
                    da.Tenhi = clsUtil.gfncNullDefInt(dr.Item("Tenhi").ToString)
                    da.Hogo = dr.Item("Hogo").ToString
                    da.Kankei = dr.Item("Kankei").ToString
                    da.Yubin = dr.Item("Yubin").ToString
                    da.Adre = dr.Item("Adre").ToString
                    da.Tel = dr.Item("Tel").ToString
                    da.Fax = dr.Item("Fax").ToString
                    da.Telkin1 = dr.Item("Telkin1").ToString
                    da.Telkin2 = dr.Item("Telkin2").ToString
                    da.Renraku = dr.Item("Renraku").ToString
                    da.Family1 = dr.Item("Family1").ToString
                    da.FKankei1 = dr.Item("FKankei1").ToString
                    da.Family2 = dr.Item("Family2").ToString
                    da.FKankei2 = dr.Item("FKankei2").ToString
                    da.Family3 = dr.Item("Family3").ToString
                    da.FKankei3 = dr.Item("FKankei3").ToString
                    da.Family4 = dr.Item("Family4").ToString
                    da.FKankei4 = dr.Item("FKankei4").ToString
                    da.Family5 = dr.Item("Family5").ToString
                    da.FKankei5 = dr.Item("FKankei5").ToString
                    da.FMemo = dr.Item("FMemo").ToString
                    da.RenkeiNo = dr.Item("RenkeiNo").ToString

                    JD_MEMENT.SetData(da)

                Next

                ' The transaction covers only updateD_JIDO_MANAGEMENT; building the list above
                ' runs before it begins.
                CDB.BeginTransaction()

                JD_MEMENT.updateD_JIDO_MANAGEMENT()

                CDB.Commit()

                RET = True

            Catch ex As Exception

                ' Any failure in the inner block rolls back and rethrows; the outer Finally still
                ' disconnects CDB.
                CDB.RollBack()

                Throw

            End Try

        Finally

            CDB.DisConnect(True)

        End Try

        ' True only after a commit; failures reach the caller as exceptions, not as False.
        Return RET
    End Function

#End Region


End Class
