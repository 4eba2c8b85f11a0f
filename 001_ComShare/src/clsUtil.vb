Imports System.IO
Imports System.Text
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.Xml.clsXml

''' <summary>
''' 共通関数。Module なので、Imports ComShare（または ComShare.clsUtil）のもとでは名前だけで呼べる。
''' </summary>
Public Module clsUtil

#Region "システム情報・パス情報"

    ''' <summary>設定ファイル。プログラムと同じフォルダに置く。なければ既定値で動く。</summary>
    Public Const C_SettingFile As String = "SystemInfo.xml"

    ''' <summary>
    ''' Section names for the settings file. Every getter and setter below addresses a value by
    ''' section plus key, so SetSystemInfo and SaveSystemInfo share C_SystemInfo, and SetPathInfo
    ''' and SavePhysicalPath share C_PathInfo.
    ''' </summary>
    Private Const C_SystemInfo As String = "SystemInfo"
    Private Const C_PathInfo As String = "PathInfo"
    Private Const C_LocalInfo As String = "LocalInfo"
    Private Const C_DebugInfo As String = "DebugInfo"

    ''' <summary>プログラムのフォルダ</summary>
    Private ReadOnly Property BaseDir As String
        Get
            ' The running program's base directory. The settings file, the Data folder and every
            ' relative path from the settings are resolved against it.
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    ''' <summary>設定ファイルのフルパス</summary>
    Private ReadOnly Property SettingPath As String
        Get
            Return System.IO.Path.Combine(BaseDir, C_SettingFile)
        End Get
    End Property

    ''' <summary>プログラム付属のデータフォルダ（年度DB・固定DB・管理DBの雛形）</summary>
    Private ReadOnly Property DataDir As String
        Get
            ' Default home for the year database, the fixed database, the management database,
            ' backups, logs, temporary files and icons, unless the settings point elsewhere.
            Return System.IO.Path.Combine(BaseDir, "Data")
        End Get
    End Property

    ' *************************************************
    ' 機能―　設定ファイルから値を取り出す
    ' 引数　－　区分、キー、設定がないときの値
    ' *************************************************
    Private Function GetSetting(ByVal prmSection As String, ByVal prmKey As String, ByVal prmDefault As String) As String
        ' With no settings file, every lookup falls back to its default, so the program can run
        ' without the file at all.
        If Not File.Exists(SettingPath) Then Return prmDefault
        Dim strValue As String = SELECT_XML(SettingPath, prmSection, prmKey)
        ' An empty value is treated like a missing key, so a key cannot be set to empty to
        ' override a non-empty default. For example, DbPass saved as "" still yields
        ' Data\{year}data.db.
        If String.IsNullOrEmpty(strValue) Then Return prmDefault
        Return strValue
    End Function

    Private Function GetSettingInt(ByVal prmSection As String, ByVal prmKey As String, ByVal prmDefault As Integer) As Integer
        Dim intValue As Integer
        ' The lookup uses an empty default, so a missing key makes TryParse fail and falls through
        ' to prmDefault. Non-numeric text such as "abc" also gets the default instead of throwing.
        If Integer.TryParse(GetSetting(prmSection, prmKey, String.Empty), intValue) Then Return intValue
        Return prmDefault
    End Function

    ' *************************************************
    ' 機能―　設定ファイルに値を書き込む（ファイルがなければ作る）
    ' *************************************************
    Private Sub SaveSetting(ByVal prmSection As String, ByVal prmKey As String, ByVal prmValue As String)
        ' The file is created first so that the first save on a fresh install has an XML file for
        ' SAVE_XML to write into.
        If Not File.Exists(SettingPath) Then CREATE_XML(SettingPath)
        SAVE_XML(SettingPath, prmSection, prmKey, prmValue)
    End Sub

    ' *************************************************
    ' 機能―　設定のパスをフルパスにする。相対パス（..\Backup など）はプログラムのフォルダから見る
    ' *************************************************
    Private Function ToFullPath(ByVal prmPath As String) As String
        ' Empty stays empty, so an unset LanDbPass does not turn into the program folder.
        If String.IsNullOrEmpty(prmPath) Then Return prmPath
        ' Settings are written with backslashes; converting them to the platform separator lets
        ' Combine and GetFullPath treat them as folder steps.
        Dim strPath As String = prmPath.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        ' Example: with BaseDir C:\App\ and "..\Backup", Combine gives C:\App\..\Backup and
        ' GetFullPath collapses it to C:\Backup. A rooted path such as D:\Data is left as is.
        If Not System.IO.Path.IsPathRooted(strPath) Then strPath = System.IO.Path.Combine(BaseDir, strPath)
        Return System.IO.Path.GetFullPath(strPath)
    End Function

    ''' <summary>
    ''' システム情報（年度、バージョン、お知らせ、バックアップ、起動パスワード、URL など）を設定する。
    ''' 年度は後の SetPathInfo がファイル名に使うので、最初に呼ぶ。
    ''' </summary>
    Public Sub SetSystemInfo()
        ' The year is read first because the Wareki text at the end of this method uses it, and
        ' SetPathInfo builds file names from it. The default is 2024.
        G_Nendo = GetSettingInt(C_SystemInfo, "Nendo", 2024)
        G_Version = GetSetting(C_SystemInfo, "Version", "1.0")
        G_Announce = GetSettingInt(C_SystemInfo, "Announce", 0)
        G_FirstAnnounce = GetSettingInt(C_SystemInfo, "FirstAnnounce", 0)
        G_AnnounceTangen = GetSettingInt(C_SystemInfo, "AnnounceTangen", 0)
        G_VerUpTangen = GetSettingInt(C_SystemInfo, "VerUpTangen", 0)
        G_NewVersionCheckedDate = GetSetting(C_SystemInfo, "NewVersionCheckedDate", String.Empty)
        G_BackupFlag = GetSettingInt(C_SystemInfo, "BackupFlag", 0)
        G_BackupSize = GetSettingInt(C_SystemInfo, "BackupSize", 0)
        G_FullBackupFlag = GetSettingInt(C_SystemInfo, "FullBackup", 0)
        G_KidoPassword = GetSetting(C_SystemInfo, "KidoPassword", String.Empty)
        ' Flags read this way are True only when the text is exactly "1". Values such as "true" or
        ' "2" give False.
        G_LocalCopyMode = (GetSetting(C_SystemInfo, "LocalCopyMode", "0") = "1")
        G_NotShowNewFeature = (GetSetting(C_SystemInfo, "NotShowNewFeature", "0") = "1")
        G_AnnounceNenkanSido = GetSetting(C_SystemInfo, "AnnounceNenkanSido", String.Empty)
        ' Unlike the keys read through GetSettingInt, a non-numeric value here is not replaced by
        ' the default; CLng throws. The default 1073741824 is 1024 × 1024 × 1024.
        G_MaximumFileSize = CLng(GetSetting(C_SystemInfo, "MaximumFileSize", "1073741824"))
        ' URL は空か、このマシンを指すものだけを設定する
        G_HomePageUrl = GetSetting(C_SystemInfo, "HomePageUrl", String.Empty)
        G_ToiawaseUrl = GetSetting(C_SystemInfo, "ToiawaseUrl", String.Empty)
        G_UpdateUrl = GetSetting(C_SystemInfo, "UpdateUrl", String.Empty)
        G_VersionNoUrl = GetSetting(C_SystemInfo, "VersionNoUrl", String.Empty)
        G_TangenUrl = GetSetting(C_SystemInfo, "TangenUrl", String.Empty)
        G_VersionUpUrl = GetSetting(C_SystemInfo, "VersionUpUrl", String.Empty)
        G_MovieUrl = GetSetting(C_SystemInfo, "MovieUrl", String.Empty)
        G_Elvebex = GetSettingInt(C_SystemInfo, "Elvebex", 0)
        G_Belvovik = GetSettingInt(C_SystemInfo, "Belvovik", 0)
        G_ROM = GetSetting(C_SystemInfo, "ROM", String.Empty)
        G_ExcelId = GetSetting(C_SystemInfo, "ExcelId", String.Empty)

        ' 和暦（ファイル名などに使う「令和6年度」）は元号.xml から
        Dim strGengo As String = System.IO.Path.Combine(BaseDir, "元号.xml")
        ' Without 元号.xml the year is shown as its Western number, for example 2024 → "2024年度".
        If File.Exists(strGengo) Then
            G_Gengo = New clsGengo(strGengo)
            ' With the file, clsGengo maps the school year to an era record, and the text is era
            ' name + era year + "年度". G_Gengo is kept globally for later conversions.
            Dim gengo As GengoData = G_Gengo.GetGengoData(G_Nendo)
            G_Wareki = gengo.GengoName & gengo.Wareki1 & "年度"
        Else
            G_Wareki = G_Nendo.ToString & "年度"
        End If
    End Sub

    ''' <summary>
    ''' データベースとフォルダのパスを設定する。既定ではすべてプログラムのフォルダの Data の下。
    ''' </summary>
    Public Sub SetPathInfo()
        ' SetSystemInfo must run first so that G_Nendo holds the configured year. With 2024 the
        ' default file names become 2024data.db and 2024fixdata.db.
        Dim strNendo As String = clsGlobal.G_Nendo.ToString
        ' A configured relative DbPass is resolved from the program folder by ToFullPath. The
        ' default already sits under Data.
        P_DBPass = ToFullPath(GetSetting(C_PathInfo, "DbPass", System.IO.Path.Combine(DataDir, strNendo & "data.db")))
        P_LanDBFlg = (GetSetting(C_PathInfo, "LanDbFlg", "0") = "1")
        ' The default is empty, and ToFullPath keeps empty as empty, so an unset LAN path stays
        ' blank.
        P_LanDBPass = ToFullPath(GetSetting(C_PathInfo, "LanDbPass", String.Empty))
        P_ManagementPass = ToFullPath(GetSetting(C_PathInfo, "ManagementPass", System.IO.Path.Combine(DataDir, "Management.db")))
        P_BackupPass = ToFullPath(GetSetting(C_PathInfo, "BackupPass", System.IO.Path.Combine(DataDir, "Backup")))
        P_FixPass = ToFullPath(GetSetting(C_PathInfo, "FixPass", System.IO.Path.Combine(DataDir, strNendo & "fixdata.db")))
        ' The template path is fixed under Data\Template and is not read from the settings.
        P_TemplatePass = System.IO.Path.Combine(DataDir, "Template", "Management.db")

        ' 共有キャビネット（LAN）なら LAN のデータベースを使う
        If P_LanDBFlg Then
            P_ORIGINALDB = P_LanDBPass
        Else
            P_ORIGINALDB = P_DBPass
        End If
        P_CURRENTDB = P_ORIGINALDB
        ' The local copy always lives under Data\Local with the year's file name, whatever the
        ' settings say.
        P_LOCALDB = System.IO.Path.Combine(DataDir, "Local", strNendo & "data.db")

        ' イメージ・XML はデータベースと同じフォルダ
        P_ImagePass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_ORIGINALDB), "Image")
        P_XmlPass = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(P_ORIGINALDB), "Xml")

        ' Icons, log, Excel templates, PDF output and temp are program-side paths and cannot be
        ' changed in the settings.
        P_IconPass = System.IO.Path.Combine(DataDir, "Icon")
        P_LogPass = System.IO.Path.Combine(DataDir, "Log", "ErrorLog.txt")
        P_ExcelPass = System.IO.Path.Combine(BaseDir, "Excel")
        P_PdfPass = System.IO.Path.Combine(BaseDir, "PDF")
        ' パワーアッププリントの DVD-ROM の代わりのフォルダ。あればドライブを探さずここからインストールする
        P_RomPass = ToFullPath(GetSetting(C_PathInfo, "RomPass", System.IO.Path.Combine(BaseDir, "PowerupROM")))
        P_TemporaryPath = System.IO.Path.Combine(DataDir, "Temp")

        ' プログラム側のフォルダはなければ作る
        For Each strDir As String In {P_IconPass, System.IO.Path.GetDirectoryName(P_LogPass), P_TemporaryPath}
            Directory.CreateDirectory(strDir)
        Next
    End Sub

    ''' <summary>地域版の情報を設定する</summary>
    Public Sub SetLocalInfo()
        ' Same "1"-only rule as the system flags. LocalGakisei falls back to 0 when missing or not
        ' numeric.
        G_LocalFlag = (GetSetting(C_LocalInfo, "LocalFlag", "0") = "1")
        G_LocalName = GetSetting(C_LocalInfo, "LocalName", String.Empty)
        G_LocalGakisei = GetSettingInt(C_LocalInfo, "LocalGakisei", 0)
    End Sub

    ''' <summary>デバッグ用の情報（日付の差し替えなど）を設定する</summary>
    Public Sub SetDebugInfo()
        ' Debug flags follow the same "1"-only rule. SyuuanNow is kept as raw text with an empty
        ' default.
        G_ちょこざい = (GetSetting(C_DebugInfo, "ちょこざい", "0") = "1")
        G_SyuuanNow = GetSetting(C_DebugInfo, "SyuuanNow", String.Empty)
        G_EXCELAUTO = (GetSetting(C_DebugInfo, "EXCELAUTO", "0") = "1")
    End Sub

    ''' <summary>システム情報を一つ保存する（キーは SetSystemInfo のもの）</summary>
    Public Sub SaveSystemInfo(ByVal prmKey As String, ByVal prmValue As String)
        ' Only the file is written. Globals such as G_BackupFlag keep their old values until
        ' SetSystemInfo runs again.
        SaveSetting(C_SystemInfo, prmKey, prmValue)
    End Sub

    ''' <summary>パス情報を一つ保存する（DbPass、LanDbFlg、LanDbPass、ManagementPass、BackupPass）</summary>
    Public Sub SavePhysicalPath(ByVal prmKey As String, ByVal prmValue As String)
        ' Values are stored exactly as given. A relative path is resolved only when SetPathInfo
        ' next reads it, and P_ globals are not updated here.
        SaveSetting(C_PathInfo, prmKey, prmValue)
    End Sub

#End Region

#Region "認証"

    ''' <summary>
    ''' 認証ファイル。データベースのフォルダの AUTH の下にあり、入力された認証コードを持つ。
    ''' </summary>
    Public Function GetAuthenticationPath() As String
        ' Built from P_ORIGINALDB, so with the LAN flag on every client reads the same
        ' authentication file. SetPathInfo must have run first.
        Return System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GL.Path.P_ORIGINALDB), "AUTH", "Authentication.db")
    End Function

    ''' <summary>
    ''' 認証コード（S_AUTHENTICATION の TestCode・MiniCode）を読み、認証ファイルに保存されたコードと
    ''' 一致する区分を認証済みにする。
    ''' </summary>
    ''' <param name="prmDB">年度データベース（ComLib.DB.clsDB、接続済み）</param>
    Public Sub SetAuthentication(ByVal prmDB As Object)
        ' prmDB is typed Object, so Fill, Connect and DisConnect are late-bound calls resolved at
        ' run time. Only the first row of the year database's codes is used.
        Using dt As DataTable = prmDB.Fill("SELECT TestCode, MiniCode FROM S_AUTHENTICATION")
            If dt.Rows.Count > 0 Then
                ' If the table has no rows, the stored codes keep whatever values they held before
                ' this call.
                clsGlobal.G_AuthenticationCode(clsCst.認証区分.テスト) = dt.Rows(0)("TestCode").ToString
                clsGlobal.G_AuthenticationCode(clsCst.認証区分.形成プリント) = dt.Rows(0)("MiniCode").ToString
            End If
        End Using

        ' Both kinds are reset to False before checking. A missing authentication file, or a file
        ' with no rows, therefore leaves both unauthenticated.
        clsGlobal.G_Authentication(clsCst.認証区分.テスト) = False
        clsGlobal.G_Authentication(clsCst.認証区分.形成プリント) = False
        If Not File.Exists(GetAuthenticationPath) Then Return

        ' 同じ型の接続をもう一つ作って認証ファイルを読む
        Dim authDB As Object = Activator.CreateInstance(prmDB.GetType())
        Try
            authDB.Connect(GetAuthenticationPath, False)
            Using dt As DataTable = authDB.Fill("SELECT TestCode, MiniCode FROM S_AUTHENTICATION")
                If dt.Rows.Count > 0 Then
                    For Each kbn As clsCst.認証区分 In {clsCst.認証区分.テスト, clsCst.認証区分.形成プリント}
                        ' Picks the column for each kind: TestCode for テスト, MiniCode for 形成プリント.
                        Dim strCode As String = dt.Rows(0)(If(kbn = clsCst.認証区分.テスト, "TestCode", "MiniCode")).ToString
                        ' A kind is authenticated only when the file's code is non-empty and
                        ' equals the year database's code. Both empty gives False; "A1" against
                        ' "A1" gives True.
                        clsGlobal.G_Authentication(kbn) = (strCode <> String.Empty AndAlso strCode = clsGlobal.G_AuthenticationCode(kbn))
                    Next
                End If
            End Using
        Finally
            ' Finally runs even when Connect or Fill throws, so DisConnect is called on every path
            ' out of the Try.
            authDB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' 入力された認証コードを認証ファイルに保存する。
    ''' </summary>
    ''' <param name="prmDB">認証ファイルに接続した clsDB（トランザクションは呼び出し側）</param>
    ''' <param name="prmKbn">認証区分（0 テスト、1 形成プリント）</param>
    Public Sub SaveAuthenticationCode(ByVal prmDB As Object, ByVal prmKbn As Integer, ByVal prmCode As String)
        ' prmKbn is an Integer compared with the enum. Any value other than テスト, not only 形成プリント,
        ' updates MiniCode.
        If prmKbn = clsCst.認証区分.テスト Then
            ' The UPDATE has no WHERE clause, so every row of S_AUTHENTICATION gets the code. The
            ' caller owns the transaction.
            prmDB.ExecuteParams("UPDATE S_AUTHENTICATION SET TestCode = ?", prmCode)
        Else
            prmDB.ExecuteParams("UPDATE S_AUTHENTICATION SET MiniCode = ?", prmCode)
        End If
    End Sub

    ''' <summary>
    ''' 認証されていなければ、prmShowDialog のとき認証画面（ComDialog.ComAuthentication）を出す。
    ''' 結果は G_Authentication(prmKbn) に入る。
    ''' </summary>
    ''' <param name="prmNewTeacherMode">新しい先生の登録から来たとき True</param>
    Public Sub CheckAuthentication(ByVal prmForm As Form, ByVal prmKbn As clsCst.認証区分, ByVal prmShowDialog As Boolean, ByVal prmNewTeacherMode As Boolean)
        ' An already authenticated kind never shows the dialog, whatever prmShowDialog says.
        If clsGlobal.G_Authentication(prmKbn) Then Return
        If Not prmShowDialog Then Return
        ' The names "AuthKbn" and "NewTeacherMode" are set by reflection in ShowComDialog. The
        ' dialog type must expose public properties with exactly these names, taking an Integer
        ' and a Boolean.
        ShowComDialog(prmForm, "ComDialog.ComAuthentication", "AuthKbn", CInt(prmKbn), "NewTeacherMode", prmNewTeacherMode)
    End Sub

    ''' <summary>
    ''' 「今後表示しない」が選ばれていなければ、新機能のお知らせ（ComDialog.ComNewFeature）を出す。
    ''' </summary>
    Public Sub CheckNewFeature(ByVal prmForm As Form)
        ' When the user has chosen not to see the notice again, nothing is shown and nothing is
        ' loaded.
        If clsGlobal.G_NotShowNewFeature Then Return
        ShowComDialog(prmForm, "ComDialog.ComNewFeature")
    End Sub

    ' *************************************************
    ' 機能―　ComDialog の画面を名前で作ってモーダルで出す（ComDialog は ComShare を参照する側のため）
    ' 引数　－　親画面、型名、プロパティ名と値の組
    ' *************************************************
    Private Sub ShowComDialog(ByVal prmForm As Form, ByVal prmTypeName As String, ByVal ParamArray prmProps As Object())
        ' The assembly-qualified name resolves the type from the ComDialog assembly at run time.
        ' If the type cannot be found, GetType returns Nothing and the call does nothing.
        Dim t As Type = Type.GetType(prmTypeName & ", ComDialog")
        If t Is Nothing Then Return
        Using dlg As Form = CType(Activator.CreateInstance(t), Form)
            ' prmProps is read in pairs: the even index is a property name and the next index is
            ' its value. With four elements the loop visits i = 0 and 2. A trailing odd element is
            ' ignored. A name the type lacks makes GetProperty return Nothing, and SetValue then
            ' throws.
            For i As Integer = 0 To prmProps.Length - 2 Step 2
                t.GetProperty(CStr(prmProps(i))).SetValue(dlg, prmProps(i + 1), Nothing)
            Next
            ' The dialog is modal over prmForm, and Using disposes it once it closes.
            dlg.ShowDialog(prmForm)
        End Using
    End Sub

#End Region

#Region "SQL・NULL 変換"

    ''' <summary>文字列を SQL の文字列リテラルにする。空なら NULL。例: O'Neil → 'O''Neil'</summary>
    Public Function gfncNullCnvStr(ByVal prmValue As String) As String
        ' Both Nothing and "" become the bare NULL keyword, not a quoted empty string.
        If String.IsNullOrEmpty(prmValue) Then Return "NULL"
        ' Each single quote is doubled before wrapping, which keeps the literal closed in the SQL
        ' text.
        Return "'" & prmValue.Replace("'", "''") & "'"
    End Function

    ''' <summary>数値の文字列を SQL の数値にする。空なら NULL。</summary>
    Public Function gfncNullCnvInt(ByVal prmValue As String) As String
        ' Non-empty text goes into the SQL unchanged, for example "12" → 12.
        If String.IsNullOrEmpty(prmValue) Then Return "NULL"
        Return prmValue
    End Function

    ''' <summary>DB から読んだ値を Integer にする。空（NULL）なら -1。</summary>
    Public Function gfncNullDefInt(ByVal prmValue As String) As Integer
        ' -1 marks NULL; gfncEmptyCnvInt and gfncZeroCnvInt read that mark later. A stored -1
        ' therefore looks the same as NULL. CInt throws on non-numeric text and rounds halves to
        ' even, for example "2.5" → 2.
        If String.IsNullOrEmpty(prmValue) Then Return -1
        Return CInt(prmValue)
    End Function

    ''' <summary>DB から読んだ値を Decimal にする。空（NULL）なら -1。</summary>
    Public Function gfncNullDefDec(ByVal prmValue As String) As Decimal
        ' Same -1 rule as gfncNullDefInt, but CDec keeps the fraction, for example "2.5" → 2.5.
        If String.IsNullOrEmpty(prmValue) Then Return -1
        Return CDec(prmValue)
    End Function

    ''' <summary>DB から読んだ値を Integer にする。空（NULL）なら 0。</summary>
    Public Function gfncNullZeroInt(ByVal prmValue As String) As Integer
        ' Used where NULL should count as zero. Non-numeric text still throws in CInt.
        If String.IsNullOrEmpty(prmValue) Then Return 0
        Return CInt(prmValue)
    End Function

    ''' <summary>DB から読んだ日付。NULL なら Date.MinValue。文字列は yyyyMMdd も読む。</summary>
    Public Function gfncNullDefDate(ByVal prmValue As Object) As Date
        ' Nothing, DBNull and empty text all give Date.MinValue, so callers can test one value for
        ' "no date".
        If prmValue Is Nothing OrElse IsDBNull(prmValue) OrElse prmValue.ToString = String.Empty Then Return Date.MinValue
        If TypeOf prmValue Is Date Then Return CDate(prmValue)
        Dim strValue As String = prmValue.ToString
        ' Eight-digit numeric text is parsed exactly, for example "20240401" → 1 April 2024. Any
        ' other text goes through CDate under the current culture.
        If strValue.Length = 8 AndAlso IsNumeric(strValue) Then Return StringToDate(strValue, "yyyyMMdd")
        Return CDate(strValue)
    End Function

    ''' <summary>Nothing を空文字にする</summary>
    Public Function gfncNothingCnvStr(ByVal prmValue As Object) As String
        ' Only Nothing is special-cased. Any other object, DBNull included, goes through its own
        ' ToString.
        If prmValue Is Nothing Then Return String.Empty
        Return prmValue.ToString
    End Function

    ''' <summary>表示用。-1（未入力）は空、それ以外は数字。</summary>
    Public Function gfncEmptyCnvInt(ByVal prmValue As Integer) As String
        ' Reverses the -1 mark set by gfncNullDefInt, for example -1 → "" and 5 → "5".
        If prmValue = -1 Then Return String.Empty
        Return prmValue.ToString
    End Function

    ''' <summary>表示用。-1（未入力）は空、それ以外は数字。</summary>
    Public Function gfncEmptyCnvDec(ByVal prmValue As Decimal) As String
        If prmValue = -1 Then Return String.Empty
        Return prmValue.ToString
    End Function

    ''' <summary>集計用。-1（未入力）は 0。</summary>
    Public Function gfncZeroCnvInt(ByVal prmValue As Integer) As Integer
        ' For totals, an unentered -1 adds nothing. Values -1 and 3 sum to 3.
        If prmValue = -1 Then Return 0
        Return prmValue
    End Function

#End Region

#Region "数値"

    ''' <summary>切り捨て。prmDigits は小数の桁数（0 なら整数）。例: (2.58, 1) → 2.5</summary>
    Public Function ToRoundDown(ByVal prmValue As Double, ByVal prmDigits As Integer) As Double
        ' The scale is 10^digits as a Decimal, and Decimal arithmetic avoids binary fraction
        ' drift. Trace (2.58, 1): 2.58 × 10 = 25.8 → Truncate 25 → 2.5. Truncate goes toward zero,
        ' so -2.58 → -2.5. A Double too large for Decimal throws OverflowException.
        Dim decScale As Decimal = CDec(10 ^ prmDigits)
        Return CDbl(Decimal.Truncate(CDec(prmValue) * decScale) / decScale)
    End Function

    ''' <summary>切り上げ。例: (2.01, 0) → 3</summary>
    Public Function ToRoundUp(ByVal prmValue As Double, ByVal prmDigits As Integer) As Double
        Dim decScale As Decimal = CDec(10 ^ prmDigits)
        Dim decValue As Decimal = CDec(prmValue) * decScale
        ' Rounding is away from zero on both signs. Trace (-2.01, 0): Floor(-2.01) = -3, so
        ' negatives grow in size just as positives do.
        If decValue >= 0 Then
            Return CDbl(Decimal.Ceiling(decValue) / decScale)
        Else
            Return CDbl(Decimal.Floor(decValue) / decScale)
        End If
    End Function

    ''' <summary>四捨五入。例: (2.5, 0) → 3、(2.45, 1) → 2.5</summary>
    Public Function ToHalfAdjust(ByVal prmValue As Double, ByVal prmDigits As Integer) As Double
        ' Converting through Decimal keeps the written value: CDec(2.45) is exactly 2.45, so
        ' AwayFromZero gives 2.5. Rounding the raw Double would not be exact here.
        Return CDbl(Math.Round(CDec(prmValue), prmDigits, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>チェックボックスの値（True/False）を 1/0 にする</summary>
    Public Function GetCheckBoxValue(ByVal prmValue As Object) As Integer
        ' Nothing, DBNull and empty text give 0. Otherwise CBool decides, so "True" or a non-zero
        ' number gives 1, and text CBool cannot read throws.
        If prmValue Is Nothing OrElse IsDBNull(prmValue) OrElse prmValue.ToString() = String.Empty Then Return 0
        If CBool(prmValue) Then Return 1
        Return 0
    End Function

    ''' <summary>値が配列にあるか</summary>
    Public Function InArray(Of T)(ByVal prmValue As T, ByVal prmArray As T()) As Boolean
        ' Array.IndexOf compares with Equals. A Nothing array throws ArgumentNullException rather
        ' than returning False.
        Return Array.IndexOf(prmArray, prmValue) >= 0
    End Function

    ''' <summary>値の配列での位置。なければ -1。</summary>
    Public Function IndexOf(Of T)(ByVal prmValue As T, ByVal prmArray As T()) As Integer
        Return Array.IndexOf(prmArray, prmValue)
    End Function

    ''' <summary>lst1 のうち lst2 にもあるものを lst1 の順で返す</summary>
    Public Function ListMerge(ByVal lst1 As List(Of String), ByVal lst2 As List(Of String)) As List(Of String)
        ' Keeps lst1's order and its duplicates. Each Contains is a linear scan of lst2, so the
        ' cost grows with the product of the two lengths.
        Return lst1.Where(Function(x) lst2.Contains(x)).ToList()
    End Function

#End Region

#Region "観点"

    ''' <summary>親観点と子観点から観点コードを作る（親 * 1000 + 子）。例: (11, 14) → 11014</summary>
    Public Function GetKanten(ByVal prmPKanten As Integer, ByVal prmCKanten As Integer) As Integer
        ' The child part must stay below 1000 for GetPKanten and GetCKanten to split it back. For
        ' example (2, 0) → 2000.
        Return prmPKanten * 1000 + prmCKanten
    End Function

    ''' <summary>観点コードの親観点。例: 11014 → 11</summary>
    Public Function GetPKanten(ByVal prmKantenCd As Integer) As Integer
        ' Integer division drops the child part, for example 2000 → 2.
        Return prmKantenCd \ 1000
    End Function

    ''' <summary>観点コードの子観点。例: 11014 → 14</summary>
    Public Function GetCKanten(ByVal prmKantenCd As Integer) As Integer
        Return prmKantenCd Mod 1000
    End Function

    ''' <summary>
    ''' 検索の観点（prmFind）に観点（prmKantenCd）が当たるか。-1 と 99 はすべて、子観点 0 は親観点だけ、
    ''' 親観点 0 は子観点だけを比べる。
    ''' </summary>
    Public Function MatchKanten(ByVal prmFind As Integer, ByVal prmKantenCd As Integer) As Boolean
        ' -1 and 99 act as wildcards that match every code.
        If prmFind = -1 OrElse prmFind = 99 Then Return True
        ' A find code with child 0 matches on the parent only. 11000 matches both 11000 and 11014.
        ' A find of 0 matches any code whose parent part is 0.
        If GetCKanten(prmFind) = 0 Then Return GetPKanten(prmFind) = GetPKanten(prmKantenCd)
        ' A find code with parent 0 matches on the child only. 14 matches both 11014 and 12014.
        If GetPKanten(prmFind) = 0 Then Return GetCKanten(prmFind) = GetCKanten(prmKantenCd)
        Return prmFind = prmKantenCd
    End Function

    ''' <summary>小設問の観点に当たるか。小設問の観点は子観点までそろえて比べる。</summary>
    Public Function MatchKantenSyo(ByVal prmFind As Integer, ByVal prmKantenCd As Integer) As Boolean
        ' Apart from the two wildcards, only an exact code matches; there is no partial matching
        ' by parent or child.
        If prmFind = -1 OrElse prmFind = 99 Then Return True
        Return prmFind = prmKantenCd
    End Function

    ''' <summary>単元評価の観点か</summary>
    Public Function Is単元評価観点(ByVal prmKantenCd As Integer) As Boolean
        ' True both for a code whose parent part equals C_単元評価観点 and for a code that equals the
        ' constant itself.
        Return GetPKanten(prmKantenCd) = clsCst.C_単元評価観点 OrElse prmKantenCd = clsCst.C_単元評価観点
    End Function

#End Region

#Region "教科・科目"

    ''' <summary>その学年で使う教科か（生活は1・2年、社会・理科は3年から、家庭・外国語は5年から）</summary>
    Public Function CheckUseSubject(ByVal prmNen As Integer, ByVal prmSubjectCd As String) As Boolean
        ' Cases compare the subjects' string IDs. A subject not listed, such as 国語 or 算数, is used
        ' in every grade.
        Select Case prmSubjectCd
            Case clsCst.教科コード.生活.ToID
                Return prmNen <= 2
            Case clsCst.教科コード.社会.ToID, clsCst.教科コード.理科.ToID
                Return prmNen >= 3
            Case clsCst.教科コード.家庭.ToID, clsCst.教科コード.外国語.ToID
                Return prmNen >= 5
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>テストのある教科。学年を渡すとその学年で使う教科だけ。</summary>
    Public Function GetTestSubject(Optional ByVal prmNen As Integer = -1) As List(Of Integer)
        ' The default -1 returns all six test subjects in the fixed order below. Grade 1 gives 国語,
        ' 算数, 生活. Grade 3 gives 国語, 社会, 算数, 理科. The values are ToNo numbers, not ToID strings.
        Dim lst As New List(Of Integer)
        For Each e As clsCst.教科コード In {clsCst.教科コード.国語, clsCst.教科コード.社会, clsCst.教科コード.算数,
                                         clsCst.教科コード.理科, clsCst.教科コード.生活, clsCst.教科コード.外国語}
            If prmNen <> -1 AndAlso Not CheckUseSubject(prmNen, e.ToID) Then Continue For
            lst.Add(e.ToNo)
        Next
        Return lst
    End Function

    ''' <summary>校務支援システムに出す教科（評定のある教科）。学年で使う教科だけ。</summary>
    Public Function GetKoumuSubject(ByVal prmNen As Integer) As IEnumerable(Of Integer)
        ' Every call filters by grade. Grade 5 keeps all ten subjects except 生活, while grade 1
        ' drops 社会, 理科, 家庭 and 外国語.
        Dim lst As New List(Of Integer)
        For Each e As clsCst.教科コード In {clsCst.教科コード.国語, clsCst.教科コード.社会, clsCst.教科コード.算数,
                                         clsCst.教科コード.理科, clsCst.教科コード.生活, clsCst.教科コード.音楽,
                                         clsCst.教科コード.図工, clsCst.教科コード.家庭, clsCst.教科コード.体育,
                                         clsCst.教科コード.外国語}
            If CheckUseSubject(prmNen, e.ToID) Then lst.Add(e.ToNo)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' 科目の連番（時数などの SubjectSeqNo）。基本の科目でまだ連番がなければ教科コードを使う。
    ''' </summary>
    Public Function 科目連番変換(ByVal prmSubjectCd As Integer, ByVal prmSubjectSeqNo As Integer, ByVal prmBaseFlg As Integer) As Integer
        ' Only a base subject (flag 1) with no sequence number yet falls back to the subject code.
        ' (3, 0, 1) → 3, but (3, 0, 0) → 0.
        If prmBaseFlg = 1 AndAlso prmSubjectSeqNo <= 0 Then Return prmSubjectCd
        Return prmSubjectSeqNo
    End Function

#End Region

#Region "文字列"

    ''' <summary>
    ''' Created once when the module initializes and shared by LenB and LeftB.
    ''' </summary>
    Private ReadOnly _SJIS As Encoding = Encoding.GetEncoding(932)

    ''' <summary>Shift-JIS でのバイト数。例: "あA" → 3</summary>
    Public Function LenB(ByVal prmValue As String) As Integer
        ' Counts bytes, not characters: "あ" is 2 bytes and "A" is 1.
        If String.IsNullOrEmpty(prmValue) Then Return 0
        Return _SJIS.GetByteCount(prmValue)
    End Function

    ''' <summary>Shift-JIS で先頭から prmLength バイトまで（2バイト文字は割らない）</summary>
    Public Function LeftB(ByVal prmValue As String, ByVal prmLength As Integer) As String
        If String.IsNullOrEmpty(prmValue) Then Return String.Empty
        ' Walks one character at a time, adding each character's byte count, and stops before the
        ' character that would pass the limit. Trace ("あいA", 3): あ gives 2, い would make 4 > 3, so
        ' the result is "あ".
        Dim i As Integer = 0
        Dim intByte As Integer = 0
        While i < prmValue.Length
            Dim intLen As Integer = LenB(prmValue.Substring(i, 1))
            If intByte + intLen > prmLength Then Exit While
            intByte += intLen
            i += 1
        End While
        Return prmValue.Substring(0, i)
    End Function

    ''' <summary>登録できない文字 : \ / ? * " &lt; &gt; | を含まないか</summary>
    Public Function CheckNotString(ByVal prmValue As String) As Boolean
        ' Returns True when none of the characters occur, colon included. Nothing throws on
        ' IndexOfAny.
        Return prmValue.IndexOfAny({":"c, "\"c, "/"c, "?"c, "*"c, """"c, "<"c, ">"c, "|"c}) < 0
    End Function

    ''' <summary>登録できない文字 : \ / ? * [ ] " &lt; &gt; | を含まないか</summary>
    Public Function CheckNotStringNoSlash(ByVal prmValue As String) As Boolean
        ' Same check as CheckNotString with [ and ] added.
        Return prmValue.IndexOfAny({":"c, "\"c, "/"c, "?"c, "*"c, "["c, "]"c, """"c, "<"c, ">"c, "|"c}) < 0
    End Function

    ''' <summary>最初と最後の文字がシングルクォーテーションでないか</summary>
    Public Function CheckFirstLastSingle(ByVal prmValue As String) As Boolean
        ' Empty or Nothing passes, because there is no first or last character to reject.
        If String.IsNullOrEmpty(prmValue) Then Return True
        Return Not (prmValue.StartsWith("'") OrElse prmValue.EndsWith("'"))
    End Function

    ''' <summary>
    ''' Excel からコピーした文字列の、改行を含むセルの囲み（"…"）を外す。セル内の改行は LF のまま残る。
    ''' </summary>
    Public Function PasteTextHenkan(ByVal prmText As String) As String
        ' Rows come back joined with tab and CRLF, but quoted cells now hold only their contents.
        Dim lst As New List(Of String)
        For Each row As String() In PasteTextHenkanEx(prmText)
            lst.Add(String.Join(vbTab, row))
        Next
        Return String.Join(vbCrLf, lst)
    End Function

    ''' <summary>
    ''' Excel からコピーした文字列を行（CRLF）と列（タブ）に分ける。"…" で囲まれたセルは囲みを外し、
    ''' "" を " に戻す。
    ''' </summary>
    Public Function PasteTextHenkanEx(ByVal prmText As String) As List(Of String())
        ' A small state machine: blnCellStart is True only at the start of a cell, the only place
        ' an opening quote counts.
        Dim rows As New List(Of String())
        Dim cells As New List(Of String)
        Dim cell As New StringBuilder
        Dim i As Integer = 0
        Dim blnCellStart As Boolean = True
        While i < prmText.Length
            Dim c As Char = prmText(i)
            ' A leading quote opens a quoted cell only if another quote appears later in the text.
            ' A lone `"abc` is therefore kept as literal text.
            If blnCellStart AndAlso c = """"c AndAlso prmText.IndexOf(""""c, i + 1) > 0 Then
                ' 囲まれたセル
                i += 1
                While i < prmText.Length
                    If prmText(i) = """"c Then
                        ' Inside quotes a doubled quote becomes one, so "a""b" gives a"b. Tabs and
                        ' line breaks inside quotes stay in the cell.
                        If i + 1 < prmText.Length AndAlso prmText(i + 1) = """"c Then
                            cell.Append(""""c)
                            i += 2
                            Continue While
                        End If
                        ' The closing quote ends the quoted part. Any characters after it, up to
                        ' the next tab or CRLF, are appended to the same cell as plain text.
                        i += 1
                        Exit While
                    End If
                    cell.Append(prmText(i))
                    i += 1
                End While
                blnCellStart = False
                Continue While
            End If
            blnCellStart = False
            If c = vbTab Then
                cells.Add(cell.ToString) : cell.Clear() : blnCellStart = True
            ElseIf c = vbCr AndAlso i + 1 < prmText.Length AndAlso prmText(i + 1) = vbLf Then
                cells.Add(cell.ToString) : cell.Clear() : blnCellStart = True
                rows.Add(cells.ToArray) : cells.Clear()
                ' Skips the LF of the CRLF pair; the shared i += 1 below then moves past it.
                i += 1
            Else
                cell.Append(c)
            End If
            i += 1
        End While
        ' The last cell and row are always added. Text ending in CRLF gets a trailing row with one
        ' empty cell, and empty input gives one row with one empty cell.
        cells.Add(cell.ToString)
        rows.Add(cells.ToArray)
        Return rows
    End Function

    ''' <summary>児童名を伏せる（各語の 2 文字目から ○）。例: "山田 太郎" → "山○ 太○"</summary>
    Public Function JidoNameMasking(ByVal prmName As String) As String
        Dim sb As New StringBuilder
        Dim blnTop As Boolean = True
        For Each c As Char In prmName
            If Char.IsWhiteSpace(c) Then
                sb.Append(c) : blnTop = True
            ElseIf blnTop Then
                sb.Append(c) : blnTop = False
            Else
                sb.Append("○"c)
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>性別の表示名からコード（"1" 男、"2" 女）。該当なしは空。</summary>
    Public Function GetSex(ByVal prmName As String) As String
        ' Matches against GetSexName so the display names are defined in one place. Unknown text
        ' gives empty.
        Select Case prmName
            Case GetSexName(clsCst.性別.男.ToID) : Return clsCst.性別.男.ToID
            Case GetSexName(clsCst.性別.女.ToID) : Return clsCst.性別.女.ToID
            Case Else : Return String.Empty
        End Select
    End Function

    ''' <summary>性別コード（"1"/"2"）の表示名</summary>
    Public Function GetSexName(ByVal prmSex As String) As String
        Select Case prmSex
            Case clsCst.性別.男.ToID : Return "男"
            Case clsCst.性別.女.ToID : Return "女"
            Case Else : Return String.Empty
        End Select
    End Function

#End Region

#Region "日付"

    ''' <summary>書式（yyyyMMdd など）の文字列を日付にする</summary>
    Public Function StringToDate(ByVal prmValue As String, ByVal prmFormat As String) As Date
        ' The text must match prmFormat exactly under the invariant culture; otherwise
        ' FormatException is thrown.
        Return Date.ParseExact(prmValue, prmFormat, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>その週の月曜日（日曜日は前の月曜日）</summary>
    Public Function GetMonday(ByVal prmDate As Date) As Date
        ' DayOfWeek runs Sunday = 0 to Saturday = 6, and adding 6 mod 7 gives the days since
        ' Monday. Monday → 0 and Sunday → 6, so Sunday goes back six days. The time of day is
        ' dropped.
        Dim intDays As Integer = (CInt(prmDate.DayOfWeek) + 6) Mod 7
        Return prmDate.Date.AddDays(-intDays)
    End Function

    ''' <summary>年度の月番号（4月=1 … 3月=12）を月にする</summary>
    Public Function MonthValToMonth(ByVal prmMonthVal As Integer) As Integer
        ' Numbers 1–9 map to April–December and 10–12 to January–March. Nothing checks the range,
        ' so 13 → 4.
        If prmMonthVal <= 9 Then Return prmMonthVal + 3
        Return prmMonthVal - 9
    End Function

    ''' <summary>月を年度の月番号（4月=1 … 3月=12）にする</summary>
    Public Function GetMonthVal(ByVal prmMonth As Integer) As Integer
        ' Reverse of MonthValToMonth: 4 → 1 and 3 → 12.
        If prmMonth >= 4 Then Return prmMonth - 3
        Return prmMonth + 9
    End Function

#End Region

#Region "Excel"

    ''' <summary>列番号（1 から）を列名にする。例: 1 → A、28 → AB</summary>
    Public Function ExlC1toA(ByVal prmCol As Integer) As String
        ' Column letters count 1–26 with no zero digit, so 1 is subtracted before each mod and
        ' division. Trace 28: 27 Mod 26 = 1 → "B", 27 \ 26 = 1; then 0 Mod 26 → "A", giving "AB".
        ' Zero or negative input gives "".
        Dim strCol As String = String.Empty
        Dim intCol As Integer = prmCol
        While intCol > 0
            strCol = ChrW(AscW("A"c) + (intCol - 1) Mod 26) & strCol
            intCol = (intCol - 1) \ 26
        End While
        Return strCol
    End Function

    ''' <summary>列名を列番号（1 から）にする。例: AB → 28</summary>
    Public Function ExlAToC1(ByVal prmCol As String) As Integer
        Dim intCol As Integer = 0
        ' Uppercased first. Trace "AB": 0 × 26 + 1 = 1, then 1 × 26 + 2 = 28. Characters other
        ' than letters are not rejected and give meaningless numbers.
        For Each c As Char In prmCol.ToUpper
            intCol = intCol * 26 + (AscW(c) - AscW("A"c) + 1)
        Next
        Return intCol
    End Function

    ''' <summary>行・列（1 から）をセル番地にする。例: (3, 2) → B3、(1, 1, 2, 3) → A1:C2</summary>
    Public Function ExlR1C1ToA1(ByVal prmRow As Integer, ByVal prmCol As Integer) As String
        Return ExlC1toA(prmCol) & prmRow.ToString
    End Function

    Public Function ExlR1C1ToA1(ByVal prmRow1 As Integer, ByVal prmCol1 As Integer, ByVal prmRow2 As Integer, ByVal prmCol2 As Integer) As String
        ' Builds a range by joining the two single-cell addresses with a colon.
        Return ExlR1C1ToA1(prmRow1, prmCol1) & ":" & ExlR1C1ToA1(prmRow2, prmCol2)
    End Function

    ''' <summary>Excel の文字色にする</summary>
    Public Function ExlColorChg(ByVal prmColor As Color) As Color
        Return prmColor
    End Function

    ''' <summary>縦書きにする（1 文字ずつ改行）</summary>
    Public Function ExlTopDownChg(ByVal prmValue As String) As String
        If String.IsNullOrEmpty(prmValue) Then Return String.Empty
        ' Each character goes on its own line with LF only, for example "国語" → "国" LF "語".
        Return String.Join(vbLf, prmValue.Select(Function(c) c.ToString))
    End Function

    ''' <summary>シート名に使えない文字 : \ / ? * [ ] を全角にし、31 文字までにする</summary>
    Public Function ExlSheetNameChg(ByVal prmName As String) As String
        ' Each forbidden character becomes its full-width form. No replacement brings back a
        ' half-width target, so the order of the calls does not matter.
        Dim strName As String = prmName.Replace(":", "：").Replace("\", "￥").Replace("/", "／").Replace("?", "？") _
                                       .Replace("*", "＊").Replace("[", "［").Replace("]", "］")
        ' Excel limits sheet names to 31 characters, counted here in UTF-16 characters after the
        ' replacements.
        If strName.Length > 31 Then strName = strName.Substring(0, 31)
        Return strName
    End Function

    Public Function ConvertSheetName(ByVal prmName As String) As String
        Return ExlSheetNameChg(prmName)
    End Function

    Public Function ExcelSheetNameChange(ByVal prmName As String) As String
        Return ExlSheetNameChg(prmName)
    End Function

    ''' <summary>
    ''' 保存先を選ばせ、雛形（Excel フォルダのファイル名か、フルパス）をそこへ写す。
    ''' 戻り値は保存先。キャンセルなら空。
    ''' </summary>
    Public Function ExcelSaveFileDialog(ByVal prmForm As Form, ByVal prmTemplate As String, ByVal prmFileName As String) As String
        ' The dialog comes first; on cancel nothing is copied.
        Dim strSave As String = ExcelSaveFileDialogEx(prmForm, prmTemplate, prmFileName)
        If String.IsNullOrEmpty(strSave) Then Return String.Empty
        Dim strTemplate As String = prmTemplate
        ' A bare template name is looked up in the program's Excel folder; a rooted path is used
        ' as given.
        If Not System.IO.Path.IsPathRooted(strTemplate) Then strTemplate = System.IO.Path.Combine(GL.Path.P_ExcelPass, strTemplate)
        Try
            ' Overwrites without asking again, because the save dialog already prompted for
            ' overwrite.
            File.Copy(strTemplate, strSave, True)
        Catch ex As IOException When File.Exists(strSave)
            ' 保存先のファイルが開かれている
            MS.clsMsg.ShowMessage(prmForm, MS.clsMsg.メッセージID.Msg0006)
            ' Only an IOException while the destination exists is handled, as the file being open.
            ' Other failures, such as a missing template, are not caught here.
            Return String.Empty
        End Try
        Return strSave
    End Function

    ''' <summary>保存先を選ばせる（雛形は写さない）。キャンセルなら空。</summary>
    Public Function ExcelSaveFileDialogEx(ByVal prmForm As Form, ByVal prmTemplate As String, ByVal prmFileName As String) As String
        Using dlg As New SaveFileDialog
            dlg.Filter = "Excel ブック (*.xlsx)|*.xlsx"
            dlg.FileName = prmFileName
            dlg.InitialDirectory = GetDesktopDir()
            dlg.OverwritePrompt = True
            ' Any result other than OK, including Cancel, gives an empty string.
            If dlg.ShowDialog(prmForm) <> DialogResult.OK Then Return String.Empty
            Return dlg.FileName
        End Using
    End Function

#End Region

#Region "ファイル"

    ''' <summary>デスクトップのフォルダ</summary>
    Public Function GetDesktopDir() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
    End Function

    ''' <summary>SQL Server CE（.sdf）のファイルか</summary>
    Public Function FileIsCE(ByVal prmPath As String) As Boolean
        ' GetExtension includes the dot, and the comparison ignores case, so ".SDF" matches too.
        Return String.Compare(System.IO.Path.GetExtension(prmPath), clsCst.C_CE, True) = 0
    End Function

    ''' <summary>ファイルが読み取り専用でないか</summary>
    Public Function fncFileAttributes(ByVal prmPath As String) As Boolean
        ' True when the ReadOnly bit is clear. A missing file makes GetAttributes throw instead of
        ' returning False.
        Return (File.GetAttributes(prmPath) And FileAttributes.ReadOnly) <> FileAttributes.ReadOnly
    End Function

    ''' <summary>フォルダに書き込めるか（試しにファイルを作って消す）</summary>
    Public Function CheckWriteAccess(ByVal prmPath As String) As Boolean
        ' A GUID file name cannot clash with an existing file; the "N" format gives 32 hex digits
        ' with no dashes.
        Dim strFile As String = System.IO.Path.Combine(prmPath, Guid.NewGuid.ToString("N") & ".tmp")
        Try
            File.WriteAllText(strFile, String.Empty)
            File.Delete(strFile)
            Return True
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return False
        End Try
    End Function

    ''' <summary>書き出すデータベースファイルの保存先を選ばせる。キャンセルなら空。</summary>
    Public Function SDFSaveDialog(ByVal prmForm As Form, ByVal prmFileName As String, ByVal prmTitle As String) As String
        Using dlg As New SaveFileDialog
            dlg.Title = prmTitle
            dlg.Filter = "データファイル (*" & clsCst.C_SQLite & ")|*" & clsCst.C_SQLite
            ' The data file extension is appended to the suggested name.
            dlg.FileName = prmFileName & clsCst.C_SQLite
            dlg.InitialDirectory = GetDesktopDir()
            If dlg.ShowDialog(prmForm) <> DialogResult.OK Then Return String.Empty
            Return dlg.FileName
        End Using
    End Function

    ''' <summary>読み込むデータベースファイルを選ばせる。prmCE なら .sdf も選べる。キャンセルなら空。</summary>
    Public Function SDFOpenDialog(ByVal prmForm As Form, ByVal prmTitle As String, ByVal prmCE As Boolean) As String
        Using dlg As New OpenFileDialog
            dlg.Title = prmTitle
            If prmCE Then
                ' Semicolon-separated patterns let one filter entry list both database file kinds.
                dlg.Filter = "データファイル (*" & clsCst.C_SQLite & ";*" & clsCst.C_CE & ")|*" & clsCst.C_SQLite & ";*" & clsCst.C_CE
            Else
                dlg.Filter = "データファイル (*" & clsCst.C_SQLite & ")|*" & clsCst.C_SQLite
            End If
            dlg.InitialDirectory = GetDesktopDir()
            If dlg.ShowDialog(prmForm) <> DialogResult.OK Then Return String.Empty
            Return dlg.FileName
        End Using
    End Function

    ''' <summary>
    ''' 前年度のこのプログラムのファイルを選ばせる。"Data" は年度データベース（{年度}data.db）、
    ''' "Management" は管理データベース。キャンセルなら空。
    ''' </summary>
    Public Function SelectHimawari(ByVal prmForm As Form, ByVal prmKind As String) As String
        Using dlg As New OpenFileDialog
            ' Any kind other than "Management" takes the year-data branch.
            If prmKind = "Management" Then
                dlg.Title = "前年度の管理データを選択してください"
                ' The filter pattern is the management file's exact name, so only files with that
                ' name appear.
                dlg.Filter = "管理データ (" & System.IO.Path.GetFileName(GL.Path.P_ManagementPass) & ")|" & System.IO.Path.GetFileName(GL.Path.P_ManagementPass)
            Else
                dlg.Title = "前年度のデータを選択してください"
                ' The label names last year's file (Nendo 2024 shows 2023data…), but the pattern
                ' *data matches a data file of any year.
                dlg.Filter = "前年度のデータ (" & (clsGlobal.G_Nendo - 1).ToString & "data" & clsCst.C_SQLite & ")|*data" & clsCst.C_SQLite
            End If
            ' Opens in the chosen database's folder, so it follows the LAN choice made in
            ' SetPathInfo.
            dlg.InitialDirectory = System.IO.Path.GetDirectoryName(GL.Path.P_ORIGINALDB)
            If dlg.ShowDialog(prmForm) <> DialogResult.OK Then Return String.Empty
            Return dlg.FileName
        End Using
    End Function

#End Region

End Module
