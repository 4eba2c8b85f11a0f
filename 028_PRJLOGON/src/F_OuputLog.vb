' Collects diagnostic information into a folder the user chooses. The form proposes a fixed-name
' log subfolder on the desktop and lets the user pick another parent folder. On OK it checks the
' parent folder and probes write access. It refuses the folder holding the current log file,
' copies that log folder into the target and writes an environment report. The report is built in
' one StringBuilder: OutputAllTeacher adds per-teacher settings read from two databases, then
' GetOS, GetInstallFolderPass, GetExcelVersion and GetSqlVersion each supply one section.
' OutputAllTeacher changes the shared clsGlobal.G_Nen as it runs.
Imports ComDB.DBKyoten
Imports ComDB.DBKanri
Imports ComDB.DBComFunc
Imports ComDB.DBAyumi
Imports ComDB.DBKobetu
Imports ComDB.DBZennen
Imports ComDB.DBFixedData
Imports ComDB.DBTestData
Imports ComShare.GL
Imports ComShare.MS
Imports ComShare.CM
Imports ComLib.DB
Imports ComTeacher
Imports ComTangen
Imports TaldeLix
Imports ComDB.DBSetting
Imports System.Text

''' <summary>
''' Dialog form whose OnOkButton override does all validation and output; returning False keeps the
''' dialog open.
''' </summary>
Public Class F_OuputLog
#Region "API宣言"
    ''' <summary>
    ''' ANSI Win32 call that fills the structure passed ByRef and returns nonzero on success. The
    ''' caller must set dwOSVersionInfoSize first, because that size tells the API which layout to
    ''' fill.
    ''' </summary>
    Declare Function GetVersionEx Lib "Kernel32" Alias _
        "GetVersionExA" (ByRef o As OSVERSIONINFOEX) As Integer

    ' OSVERSIONINFOEX構造体
    Public Structure OSVERSIONINFOEX
        Public dwOSVersionInfoSize As Integer
        Public dwMajorVersion As Integer
        Public dwMinorVersion As Integer
        Public dwBuildNumber As Integer
        Public dwPlatformId As Integer
        ''' <summary>
        ''' Inline 128-character buffer for the service-pack text; its marshalled size is part of
        ''' the structure size passed in dwOSVersionInfoSize.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs( _
        System.Runtime.InteropServices.UnmanagedType.ByValTStr, _
        SizeConst:=128)> Public szCSDVersion As String
        Public wServicePackMajor As Short
        Public wServicePackMinor As Short
        Public wSuiteMask As Short
        Public wProductType As Byte
        Public wReserved As Byte
    End Structure

    ' OSVERSIONINFOEX構造体のサイズ
    Private Const OSVERSIONINFOEX_SIZE As Short = 156

    ' OSVERSIONINFO構造体のサイズ
    Private Const OSVERSIONINFO_SIZE As Short = 148

    ' dwPlatformIdの値
    Private Const VER_PLATFORM_WIN32s As Byte = 0
    Private Const VER_PLATFORM_WIN32_WINDOWS As Byte = 1
    Private Const VER_PLATFORM_WIN32_NT As Byte = 2

    ' wProductTypeの値
    Private Const VER_NT_WORKSTATION As Short = 1
    Private Const VER_NT_DOMAIN_CONTROLLER As Short = 2
    Private Const VER_NT_SERVER As Short = 3

    ' wSuiteMaskの値
    Private Const VER_SUITE_PERSONAL As Short = &H200
    ''' <summary>
    ''' GetOS tests these flags with a bitwise And against wSuiteMask, except the blade flag, which
    ''' it compares with the whole mask.
    ''' </summary>
    Private Const VER_SUITE_DATACENTER As Short = &H80
    Private Const VER_SUITE_ENTERPRISE As Short = &H2
    Private Const VER_SUITE_BLADE As Short = &H400
#End Region


#Region "プロパティ"
#End Region


#Region "メソッド"

    ''' <summary>
    ''' Only fills in a proposed path; nothing is created on disk until OK succeeds.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.txtFolder.Text = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "ひまわり先生Log")
    End Sub

    ''' <summary>
    ''' 参照ボタンクリック
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnRef_Click(sender As Object, e As System.EventArgs) Handles btnRef.Click
        ' The dialog starts at the current text and is disposed on exit. The fixed subfolder name
        ' is always appended to the chosen folder, so the text box holds the target folder and its
        ' parent is what the user picked.
        Using bs As New FolderBrowserDialog()
            'バックアップ先のフォルダを設定（初期値）
            bs.SelectedPath = Me.txtFolder.Text
            If bs.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtFolder.Text = System.IO.Path.Combine(bs.SelectedPath, "ひまわり先生Log") '選択されたバックアップ先のフォルダを設定
            End If
        End Using
    End Sub

    ''' <summary>
    ''' OKボタンクリック
    ''' </summary>
    ''' <returns>True : 登録OK  False : 登録キャンセル</returns>
    ''' <remarks></remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2202:オブジェクトを複数回破棄しないでください")> Protected Overrides Function OnOkButton() As Boolean
        ' Checks run against the parent of the typed folder, because the subfolder itself may not
        ' exist yet. For example, D:\Work\Log gives strPath D:\Work.
        Dim strPath As String = ""
        If String.IsNullOrWhiteSpace(Me.txtFolder.Text) = False Then
            Dim parentDir As System.IO.DirectoryInfo = System.IO.Directory.GetParent(Me.txtFolder.Text)
            ' GetParent returns Nothing for a root such as D:\, so strPath stays empty and the
            ' "please enter" message is shown.
            If parentDir IsNot Nothing Then strPath = parentDir.ToString
        End If
        If String.IsNullOrEmpty(strPath) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力してください, "バックアップ先のフォルダ")
            Me.txtFolder.Focus()
            Return False
        End If
        If System.IO.Directory.Exists(strPath) = False Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダがありません, strPath)
            Me.txtFolder.Focus()
            Return False
        End If

        ' Write-access probe: a scratch file is created, written and deleted in the parent folder.
        ' An exception in any of these steps, including the delete, is reported as missing write
        ' permission.
        Try
            '書き込み権限を持っているか？
            Dim hFile As Integer = FreeFile()
            FileOpen(hFile, System.IO.Path.Combine(strPath, "TEST.TXT"), OpenMode.Output, OpenAccess.Write)
            Print(hFile, "TEST")
            FileClose(hFile)
            System.IO.File.Delete(System.IO.Path.Combine(strPath, "TEST.TXT"))
        Catch ex As Exception
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.書き込み権限がありません)
            Me.txtFolder.Focus()
            Return False
        End Try

        ' Rejects a target that matches, ignoring case, the folder containing P_LogPass. This
        ' holds either for the parent with the fixed subfolder name removed, or for the target
        ' folder itself. The copy below therefore never writes into its own source.
        If String.IsNullOrEmpty(Path.P_LogPass) = False AndAlso (StrConv(strPath.Replace("ひまわり先生Log", ""), VbStrConv.Lowercase) = StrConv(System.IO.Path.GetDirectoryName(Path.P_LogPass), VbStrConv.Lowercase) _
          OrElse StrConv(Me.txtFolder.Text, VbStrConv.Lowercase) = StrConv(System.IO.Path.GetDirectoryName(Path.P_LogPass), VbStrConv.Lowercase)) Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.フォルダは指定できません, strPath)
            Me.txtFolder.Focus()
            Return False
        End If
        ' If any of the three known output files already exists in the target, the user is asked
        ' before overwriting. Only a No answer cancels.
        If System.IO.File.Exists(System.IO.Path.Combine(Me.txtFolder.Text, "環境書き出し.txt")) OrElse System.IO.File.Exists(System.IO.Path.Combine(Me.txtFolder.Text, "SystemError.txt")) OrElse System.IO.File.Exists(System.IO.Path.Combine(Me.txtFolder.Text, "SqlError.txt")) Then
            If clsMsg.ShowMessage(Me, clsMsg.メッセージID.上書き) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        ' CreateDirectory also creates any missing intermediate folders.
        If System.IO.Directory.Exists(Me.txtFolder.Text) = False Then
            System.IO.Directory.CreateDirectory(Me.txtFolder.Text)
        End If
        If String.IsNullOrEmpty(Path.P_LogPass) = False AndAlso System.IO.Directory.Exists(IO.Path.GetDirectoryName(Path.P_LogPass)) = True Then
            ' Copies everything in the folder holding P_LogPass into the target and overwrites
            ' same-named files, which is how existing error logs reach the output. It is skipped
            ' when no log path is set or its folder is missing.
            My.Computer.FileSystem.CopyDirectory(System.IO.Path.GetDirectoryName(Path.P_LogPass), Me.txtFolder.Text, True)
        End If

        ' The report is written with AppendAllText, so a copied or earlier report is deleted first
        ' and the file holds only this run's output.
        If System.IO.File.Exists(System.IO.Path.Combine(Me.txtFolder.Text, "環境書き出し.txt")) = True Then
            System.IO.File.Delete(System.IO.Path.Combine(Me.txtFolder.Text, "環境書き出し.txt"))
        End If

            Dim sb As New StringBuilder

            ' The teacher section comes first; OutputAllTeacher opens and closes its own database
            ' connections.
            OutputAllTeacher(sb)

        sb.AppendLine("プログラムバージョン:ひまわり先生" & clsGlobal.G_Nendo.ToString & " " & clsGlobal.G_Version)
            sb.AppendLine("")

            sb.AppendLine("OS/メモリ:" & GetOS())
            sb.AppendLine("          合計物理メモリ:" & My.Computer.Info.TotalPhysicalMemory & "バイト")
            sb.AppendLine("          利用可能物理メモリ:" & My.Computer.Info.AvailablePhysicalMemory & "バイト")
            sb.AppendLine("          合計仮想メモリ:" & My.Computer.Info.TotalVirtualMemory & "バイト")
            sb.AppendLine("          利用可能仮想メモリ:" & My.Computer.Info.AvailableVirtualMemory & "バイト")
            sb.AppendLine("")

            ' The returned path starts with a line break, so it appears on the line after the
            ' label, or nothing follows when it is empty.
            sb.AppendLine("インストール先:" & GetInstallFolderPass())
            sb.AppendLine("")

        sb.AppendLine(clsGlobal.G_Nendo.ToString & "data.dbの場所:" & Path.P_DBPass)
        sb.AppendLine(clsGlobal.G_Nendo.ToString & "fixdata.dbの場所:" & Path.P_FixPass)
            ' IIf evaluates both arms and returns Object, which the concatenation turns into text.
            sb.AppendLine("LANの有無:" & IIf(Path.P_LanDBFlg = True, "有効", "無効"))
            sb.AppendLine("LANの接続先:" & Path.P_LanDBPass)
            sb.AppendLine("")

            ' Only a flag value of 1 prints enabled; any other value prints disabled.
            sb.AppendLine("自動バックアップ:" & IIf(clsGlobal.G_BackupFlag = 1, "有効", "無効"))
            sb.AppendLine("")
            sb.AppendLine("自動バックアップ先:" & Path.P_BackupPass)
            sb.AppendLine("")

            ' This step may start and quit an Excel automation instance, so it is the slowest part
            ' of the report.
            sb.AppendLine("EXCELのバージョン:" & GetExcelVersion())
            sb.AppendLine("")

            ' Environment.Version gives the runtime (CLR) version, which is not always the
            ' framework product version.
            sb.AppendLine(".NET Frameworkのバージョン:" & System.Environment.Version.ToString())
            sb.AppendLine("")

            ''SQLiteのバージョン確認
        If ComShare.clsUtil.FileIsCE(Path.P_ORIGINALDB) = True Then
                ' Only the label depends on whether the original database file is a CE file;
                ' GetSqlVersion makes the same call in both cases.
                sb.AppendLine("SDFのバージョン:" & GetSqlVersion())
            Else
                sb.AppendLine("SQLiteのバージョン:" & GetSqlVersion())
            End If

        ' The text is written with the code page 932 encoding. Exceptions from folder creation,
        ' copying or writing are not caught in this method.
        System.IO.File.AppendAllText(System.IO.Path.Combine(Me.txtFolder.Text, "環境書き出し.txt"), sb.ToString, System.Text.Encoding.GetEncoding(932))
        clsMsg.ShowMessage(Me, clsMsg.メッセージID.ログを書き出しました)
        Return True

    End Function
    ''' <summary>
    ''' For each teacher in the master database except facility-type ones, appends the name and
    ''' kind. Except for management-type teachers, it then appends the term system, classes and, for
    ''' each grade, the test chosen per subject and term. Both connections are closed in Finally,
    ''' even on error. clsGlobal.G_Nen is left at the last grade processed.
    ''' </summary>
    Private Sub OutputAllTeacher(ByVal strText As StringBuilder)
        Dim dbMaster As New ComLib.DB.clsDB
        Dim dbFix As New ComLib.DB.clsDB

        Try
            '接続
            dbMaster.Connect(Path.P_ORIGINALDB, False)
            '接続
            dbFix.Connect(Path.P_FixPass, False)

            Dim l_Info As LIST_TC_INFO = New LIST_TC_INFO(dbMaster)
            Dim b_HavingClassFlag As Boolean
            Dim l_Class As LIST_TC_CLASS
            Dim l_Nen As LIST_TC_NEN
            Dim l_Senka As LIST_TC_SENKA

            Dim l_Saiyou As LIST_TC_SAIYO
            '教科数追加
            Dim aryKyouka(9) As Integer
            aryKyouka(0) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語))
            aryKyouka(1) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数))
            aryKyouka(2) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.数学))
            aryKyouka(3) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科))
            aryKyouka(4) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.生活))
            aryKyouka(5) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.音楽))
            aryKyouka(6) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会))
            aryKyouka(7) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.図工))
            aryKyouka(8) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.家庭))
            aryKyouka(9) = CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語活動))


            '<May.2016>担任の設定を気にする必要なし 2016/05/13 
            For Each p_Info As TC_INFO In l_Info.LIST
                '<May.2016>施設の場合は処理対象外 2016/05/13 
                If p_Info.TeacherKbn.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.施設) Then
                    ' Facility-type records produce no output at all.
                    Continue For
                End If

                strText.AppendLine("先生名:" & p_Info.TeacherNm)

                '<May.2016>担任の設定を気にする必要なし 2016/05/13  S
                strText.Append("  先生区分    :")
                ' Any kind other than homeroom or specialist prints the whole-school management
                ' label.
                Select Case p_Info.TeacherKbn.ToString()
                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.担任)
                        strText.AppendLine("学級担任")
                        Exit Select
                    Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.専科)
                            strText.AppendLine("専科")
                            Exit Select
                        Case Else
                            strText.AppendLine("全校管理")
                            Exit Select
                    End Select

                ' Management-type teachers get only their name and kind, followed by a blank line.
                If p_Info.TeacherKbn.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.管理) Then
                    strText.AppendLine("")
                    Continue For
                End If
                '<May.2016>担任の設定を気にする必要なし 2016/05/13  E

                Select Case p_Info.Gakisei
                    ' Term system 0 prints three terms, 1 prints two terms (first/second half) and
                    ' 2 prints two terms. Any other value prints no term-system line.
                    Case 0
                        strText.AppendLine("  学期制      :3学期制")
                    Case 1
                        strText.AppendLine("  学期制      :2学期制（前・後期）")
                    Case 2
                        strText.AppendLine("  学期制      :2学期制")
                End Select

                'クラス
                l_Class = New LIST_TC_CLASS(dbMaster, p_Info.TeacherId)
                ' The specialist list is built with 0 as its third argument. Later it decides per
                ' subject whether this teacher may set tests.
                l_Senka = New LIST_TC_SENKA(dbMaster, p_Info.TeacherId, 0)
                l_Nen = New LIST_TC_NEN(dbMaster, p_Info.TeacherId)

                ' True means no class has been printed yet, so no separator comes before the
                ' first. For example, classes 3-1 and 3-2 give "3年1組, 3年2組". A teacher without
                ' classes gets the label followed by an empty line.
                b_HavingClassFlag = True
                strText.Append("  クラス名    :")
                For Each p_Class As TC_CLASS In l_Class.LIST
                    ' Rows of other teachers are skipped even though the list was built for this
                    ' teacher.
                    If p_Class.TeacherId <> p_Info.TeacherId Then
                        Continue For
                    End If

                    '外国語活動は対象外
                    If p_Class.ClassKbn.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.外国語活動) Then
                        Continue For
                    End If

                    If b_HavingClassFlag = False Then
                        strText.Append(", ")
                    End If

                    strText.Append(p_Class.Nen.ToString() & "年" & p_Class.Kumi & "組")
                    b_HavingClassFlag = False
                Next p_Class
                strText.AppendLine("")

                For Each p_Nen As TC_NEN In l_Nen.LIST
                    strText.AppendLine("  テストの設定:" & p_Nen.Nen.ToString() & "年")
                    'グロ
                    clsGlobal.G_Nen = p_Nen.Nen

                    l_Saiyou = New LIST_TC_SAIYO(dbMaster, p_Info.TeacherId, clsGlobal.G_Nen)

                    For Each p_Kyouka As Integer In aryKyouka
                        ' The foreign-language-activity subject is listed only from grade 5
                        ' upward. For example, grade 4 skips it and grade 5 lists it.
                        If p_Kyouka.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語活動) AndAlso clsGlobal.G_Nen < 5 Then
                            Continue For
                        End If


                        Dim p_Subject As SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(p_Kyouka)
                        strText.AppendLine("    " & p_Subject.SubjectNm)

                        ' Subjects the teacher may not set print the "cannot be set" line instead
                        ' of the term breakdown.
                        If l_Senka.CheckSubject(p_Info, p_Kyouka) = True Then

                            ' Terms come from the term list for the teacher's own term system, so
                            ' a teacher with two terms gets two entries per subject.
                            For Each p_Gakki As SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(p_Info.Gakisei)
                                strText.AppendLine("      " & p_Gakki.NmGaki)
                                Dim p_Data As TC_SAIYO = l_Saiyou.FindData(p_Gakki.Gaki, p_Kyouka)
                                ' An empty test code means no test is chosen for that term and
                                ' subject. Otherwise the test is looked up in the fixed-data
                                ' database, and its maker and textbook are looked up in the system
                                ' lists.
                                If String.IsNullOrEmpty(p_Data.TestCd) = False Then
                                    Dim p_TestD = LIST_FX_TEST.SelectData(dbFix, p_Data.TestCd)
                                    Dim p_Maker = ComDB.DBGlobal.G_SY.L_SY_MAKER.FindData(p_TestD.MakerCd)
                                    strText.AppendLine("        発行　:" & p_Maker.MakerNm)
                                    strText.AppendLine("        学期制:" & p_TestD.Gakisei.ToString() & "学期制")
                                    strText.AppendLine("        テスト:" & p_TestD.TestNm)
                                    Dim pp_JunKyou As SY_JUNKYO = ComDB.DBGlobal.G_SY.L_SY_JUNKYO.FindData(p_TestD.JunkyoCd)
                                    strText.AppendLine("        教科書:" & pp_JunKyou.JunkyoNm)
                                Else
                                    strText.AppendLine("        未設定")
                                End If
                            Next
                        Else
                            strText.AppendLine("        教科設定不可")
                        End If
                    Next p_Kyouka

                    ' A blank line separates each grade block.
                    strText.AppendLine("")
                Next p_Nen

            Next p_Info

        Finally
            '切断
            dbMaster.DisConnect(True)
            '切断
            dbFix.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' OSの取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetOS() As String

        ' Builds a readable Windows edition name and appends platform, version, build and
        ' service-pack text. On non-NT platforms it returns Environment.OSVersion text without
        ' calling the API.
        Dim mnuWinVer As Integer
        Dim osvi As OSVERSIONINFOEX
        Dim vStr As String = "Unknown Windows"
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return Environment.OSVersion.ToString

        'OSVERSIONINFOEX構造体のサイズを設定（OSによって異なります）
        osvi.dwOSVersionInfoSize = OSVERSIONINFOEX_SIZE

        'OS種別の取得
        mnuWinVer = GetVersionEx(osvi)
        ' A zero result means the extended size was rejected, so the call is repeated with the
        ' base size and its result is ignored. mnuWinVer stays 0, which later makes NT 4.0 read
        ' its product type from the registry.
        If mnuWinVer = 0 Then
            'OSVERSIONINFOEXが使用できないときは、
            'OSVERSIONINFOに切り替える
            osvi.dwOSVersionInfoSize = OSVERSIONINFO_SIZE
            GetVersionEx(osvi)
        End If

        '文字列に変換
        Select Case (osvi.dwPlatformId)
            'Microsoft Windows 
            Case VER_PLATFORM_WIN32_WINDOWS
                ' For Windows 9x, minor versions 0, 10 and 90 are named. Minor 10 is Second
                ' Edition when the service-pack text, with spaces removed, is "A".
                If osvi.dwMajorVersion = 4 Then
                    Select Case osvi.dwMinorVersion
                        Case 0
                            vStr = "Windows 95"
                        Case 10
                            If osvi.szCSDVersion.Length > 0 And _
                                osvi.szCSDVersion.Replace(" ", "") = "A" Then
                                vStr = "Windows 98 Second Edition"
                            Else
                                vStr = "Windows 98"
                            End If
                        Case 90
                            vStr = "Windows Me"
                    End Select
                End If
                'Windows NT
            Case VER_PLATFORM_WIN32_NT
                If osvi.dwMajorVersion = 4 Then

                    'Microsoft Windows NT 4.0
                    vStr = "Windows NT 4.0"

                    ' wProductType and wSuiteMask are filled only by the extended call, so they
                    ' are read only when it succeeded.
                    If mnuWinVer <> 0 Then

                        If (osvi.wProductType = VER_NT_WORKSTATION) Then
                            vStr = vStr & " Workstation"
                        ElseIf (osvi.wSuiteMask And VER_SUITE_ENTERPRISE) = _
                                        VER_SUITE_ENTERPRISE Then
                            vStr = vStr & " Server Enterprise Edition"
                        Else
                            vStr = vStr & " Server"
                        End If

                    Else
                        'OSVERSIONINFOEXが使用できないときは、
                        'レジストリからProductTypeを取得する
                        Try
                            ' Registry fallback: a ProductType of WINNT means workstation;
                            ' otherwise ProductSuite is scanned for Enterprise. Any exception
                            ' leaves vStr as "Windows NT 4.0".
                            Dim keyPath As String = _
                                    "SYSTEM\CurrentControlSet\Control\ProductOptions"
                            Dim rKey As Microsoft.Win32.RegistryKey = _
                                    Microsoft.Win32.Registry.LocalMachine. _
                                    OpenSubKey(keyPath)
                            Dim productType As String = _
                                    CType(rKey.GetValue("ProductType"), String)
                            Dim productSuite As String() = _
                                    CType(rKey.GetValue("ProductSuite"), _
                                            String())
                            rKey.Close()

                            If (productType.ToUpper() = "WINNT") Then
                                vStr = vStr & " Workstation"
                            Else
                                Dim isEnterprise As Boolean = False
                                For Each pSuite As String In productSuite
                                    If (pSuite.ToUpper() = "ENTERPRISE") Then
                                        isEnterprise = True
                                        Exit For
                                    End If
                                Next pSuite
                                If (isEnterprise = True) Then
                                    vStr = vStr & " Server Enterprise Edition"
                                Else
                                    vStr = vStr & " Server"
                                End If
                            End If
                            GoTo BrowserEndLabel
                        Catch
                            '例外が発生（レジストリアクセスを許可されなかった
                            'ときなど）は、何もしない
                            GoTo BrowserEndLabel
                        End Try
                    End If

                ElseIf osvi.dwMajorVersion = 5 Then                 'メジャーバージョン5
                    Select Case osvi.dwMinorVersion
                        'マイナーバージョン0
                        Case 0
                            vStr = "Windows 2000"
                            If (osvi.wProductType = VER_NT_WORKSTATION) Then
                                vStr = vStr & " Professional"
                            ElseIf (osvi.wSuiteMask And VER_SUITE_DATACENTER) = _
                                            VER_SUITE_DATACENTER Then
                                vStr = vStr & " Datacenter Server"
                            ElseIf (osvi.wSuiteMask And VER_SUITE_ENTERPRISE) = _
                                            VER_SUITE_ENTERPRISE Then
                                vStr = vStr & " Advanced Server"
                            Else
                                vStr = vStr & " Server"
                            End If
                            GoTo BrowserEndLabel
                        'マイナーバージョン1
                        Case 1
                            'Microsoft Windows XP/.NET
                            vStr = "Windows XP"
                            If (osvi.wSuiteMask And VER_SUITE_PERSONAL) = _
                                            VER_SUITE_PERSONAL Then
                                vStr = vStr & " Home Edition"
                            Else
                                vStr = vStr & " Professional"
                            End If
                            GoTo BrowserEndLabel
                        'マイナーバージョン2
                        Case 2
                            'Microsoft Windows Server 2003
                            vStr = "Windows Server 2003"
                            If (osvi.wSuiteMask And VER_SUITE_DATACENTER) = _
                                            VER_SUITE_DATACENTER Then
                                vStr = vStr & " Datacenter Edition"
                            ElseIf (osvi.wSuiteMask And VER_SUITE_ENTERPRISE) = _
                                            VER_SUITE_ENTERPRISE Then
                                vStr = vStr & " Enterprise Edition"
                            ElseIf (osvi.wSuiteMask = VER_SUITE_BLADE) Then
                                vStr = vStr & " Web Edition"
                            Else
                                vStr = vStr & " Standard Edition"
                            End If
                            GoTo BrowserEndLabel
                        ' An unknown minor version keeps vStr as "Unknown Windows".
                        Case Else
                            GoTo BrowserEndLabel
                    End Select

                ElseIf (osvi.dwMajorVersion = 6) Then           'メジャーバージョン6
                    ' Minor versions above 2 keep "Unknown Windows". Major version 10 below is
                    ' named "Windows 10" whatever its minor version or build.
                    Select Case osvi.dwMinorVersion
                        Case 0
                            vStr = "Windows Vista"
                            GoTo BrowserEndLabel
                        Case 1
                            vStr = "Windows 7"
                            GoTo BrowserEndLabel
                        Case 2
                            vStr = "Windows 8"
                            GoTo BrowserEndLabel
                        Case Else
                            GoTo BrowserEndLabel
                    End Select

                ElseIf (osvi.dwMajorVersion = 10) Then
                    'Windows 10に対応
                    vStr = "Windows 10"

                End If
        End Select

BrowserEndLabel:

        ' For example, major 6, minor 1, build 7601 and CSD text "Service Pack 1" give "Windows 7
        ' (Platform Win32NT Version 6.1 Build 7601) Service Pack 1".
        Dim OsInfomation As String = _
            vStr & " (Platform " & If((osvi.dwPlatformId = VER_PLATFORM_WIN32_WINDOWS), _
                "Win32Windows", If((osvi.dwPlatformId = VER_PLATFORM_WIN32_NT), _
                    "Win32NT", "Unknown Windows")) & " Version " & _
            osvi.dwMajorVersion & "." & osvi.dwMinorVersion & " Build " & _
            osvi.dwBuildNumber & ") " & osvi.szCSDVersion & ""

        Return OsInfomation

    End Function
    ''' <summary>
    ''' Returns the parent of the application's directory, prefixed with a line break. For example,
    ''' C:\App\Bin has its last backslash at index 6, and Mid$(…, 1, 6) gives C:\App. A path whose
    ''' only backslash is at index 0, or that has none, returns an empty string.
    ''' </summary>
    Private Function GetInstallFolderPass() As String
        Try
            Dim strFolder As String = ""
            ' The Catch only rethrows, so errors reach the caller unchanged.
            Dim pos As Integer = My.Application.Info.DirectoryPath.ToString.LastIndexOf("\")
            If pos > 0 Then
                strFolder = vbCrLf & Mid$(My.Application.Info.DirectoryPath.ToString, 1, pos)
            End If
            Return strFolder
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' A global version of -1 short-circuits to the "Excel is not installed" text without starting
    ''' Excel. Otherwise an automation instance is created, its Version string is mapped to a name,
    ''' and any failure produces the same "not installed" text.
    ''' </summary>
    Private Function GetExcelVersion() As String
        If clsGlobal.G_ExcelVersion = -1 Then
            Return "Excelがインストールされていません。"
        End If

        Dim versionNumber As String = ""
        Dim oExcelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Dim clsid As Guid = New Guid("00024500-0000-0000-C000-000000000046")
            oExcelApp = New Microsoft.Office.Interop.Excel.Application


            versionNumber = CType(oExcelApp.Version, String)

            ' The match is exact on the version string. For example, "15.0" gives Excel2013, and
            ' an unlisted value such as "17.0" gives 不明(17.0).
            Select Case versionNumber
                Case "16.0"
                    versionNumber = "Excel2016"
                Case "15.0"
                    versionNumber = "Excel2013"
                Case "14.0"
                    versionNumber = "Excel2010"
                Case "12.0"
                    versionNumber = "Excel2007"
                Case "11.0"
                    versionNumber = "Excel2003"
                Case "10.0"
                    versionNumber = "Excel2002"
                Case "9.0"
                    versionNumber = "Excel2000"
                Case "8.0a"
                    versionNumber = "Excel97 SR-1"
                Case "8.0"
                    versionNumber = "Excel97"
                Case "7.0"
                    versionNumber = "Excel95"
                Case Else
                    versionNumber = "不明(" & versionNumber & ")"
            End Select
            'Excelを終了
            oExcelApp.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(oExcelApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcelApp)
            ' Clearing the reference after a normal quit makes the Finally block skip a second
            ' Quit and release. Cleanup there runs only when an exception happened after the
            ' instance was created.
            oExcelApp = Nothing
        Catch ex As Exception
            versionNumber = "Excelがインストールされていません。"
        Finally
            'EXCELアプリケーションを破棄する
            If Not oExcelApp Is Nothing Then
                ' The inner Try/Finally still releases the COM object if Quit throws.
                Try
                    oExcelApp.Quit()
                Finally
                    If System.Runtime.InteropServices.Marshal.IsComObject(oExcelApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcelApp)
                End Try
            End If
        End Try
        Return versionNumber
    End Function

    ''' <summary>
    ''' Opens a separate connection to the original database just to read the engine version, then
    ''' disconnects. The Object result is converted to String for the report.
    ''' </summary>
    Private Function GetSqlVersion() As String
        Dim dbMaster As New ComLib.DB.clsDB
        dbMaster.Connect(Path.P_ORIGINALDB, False)
        Dim Version As Object = dbMaster.GetVersion()
        dbMaster.DisConnect(True)
        Return CType(Version, String)
    End Function
#End Region

End Class
