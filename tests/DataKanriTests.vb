Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' データ管理（020 PRJ_DataKanri）: 書き出し・読み込み・専科の受け渡し・バックアップからの復元を、
''' 出荷する SQL から作った年度データベースで、画面のコードを通して確かめる。
''' ファイルの選択画面には、開いたときにファイル名を入れて［開く］［保存］を押す。
''' </summary>
Public Class DataKanriTests
    Implements IDisposable

    Private Const T1 As String = "T000000000000001"     '学級担任（3年1組）
    Private Const T2 As String = "T000000000000002"     '専科（3年1組の理科）

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own temp folder, and
    ''' Dispose deletes it recursively.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "DataKanriTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The file name follows the year 2024 set in the constructor.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    ''' <summary>
    ''' With System.Windows.Forms imported, this is the Forms timer. Its Tick runs on the UI thread,
    ''' inside any modal dialog's message loop, which is how AnswerDialogs reaches dialogs that
    ''' block the test.
    ''' </summary>
    Private ReadOnly _Watch As New Timer

    ''' <summary>開いたファイル選択画面に入れるファイル名</summary>
    Private _FileName As String = String.Empty
    ''' <summary>開いたパスワード入力画面に入れるパスワード</summary>
    Private _Password As String = String.Empty
    ''' <summary>児童名の確認で 1 行目と 2 行目を入れ替える</summary>
    Private _Swap As Boolean = False

    ''' <summary>
    ''' Screens read the year, grade, backup and path settings from shared globals, so every test
    ''' sets them here before anything opens. All three database paths point at the one file.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(_Dir, "Backup"))
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_Wareki = "令和6年度"
        ComShare.GL.clsGlobal.G_Nen = 3
        ' This is turned back on in Dispose.
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.clsGlobal.G_BackupFlag = 1
        ComShare.GL.clsGlobal.G_FullBackupFlag = 1
        ComShare.GL.clsGlobal.G_BackupSize = 3
        ComShare.GL.clsGlobal.G_LocalCopyMode = False
        ComShare.GL.Path.P_LanDBFlg = False
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_BackupPass = Path.Combine(_Dir, "Backup")
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' Every 100 ms the open forms are checked, and any known dialog is answered.
        _Watch.Interval = 100
        AddHandler _Watch.Tick, AddressOf AnswerDialogs
        _Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        ' Any shared connection a screen left open is closed before the folder holding the file is
        ' deleted.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>ファイル選択画面にはファイル名を、パスワード入力画面にはパスワードを入れて閉じる</summary>
    Private Sub AnswerDialogs()
        ' OpenForms is copied to a list first, because pressing buttons closes forms and would
        ' change the collection during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            ' The file dialog is recognised by its type name alone.
            If f.GetType().Name = "DialogForm" Then
                SaveFileAs(f, _FileName)
            ElseIf TypeOf f Is PRJ_DataKanri.F_Password Then
                Find(Of ComControl.ComHimaEdit)(f, "txtPassword").TextValue = _Password
                PressButton(Find(Of Control)(f, "btnOK"))
                ' If OK did not close the password form, 閉じる is pressed so that the test is not
                ' left waiting on a modal form.
                If f.Visible Then PressButton(Find(Of Control)(f, "btnClose"))
            ElseIf TypeOf f Is PRJ_DataKanri.F_Progress Then
                'ウィンドウマネージャの無い Xvfb では開いた画面がアクティブにならないので、アクティブになったことにする
                Dim frm As Form = f
                ' The timer is stopped while OnActivated runs, so that no tick re-enters this
                ' method during the activation handler. It is restarted afterwards.
                _Watch.Stop()
                ' The call goes through reflection because OnActivated is a protected member of
                ' Form.
                GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, {EventArgs.Empty})
                _Watch.Start()
            ElseIf TypeOf f Is PRJ_DataKanri.F_JidoMatch AndAlso f.Modal Then
                '児童名の確認: _Swap なら 1 行目の専科側の児童を［↓］で 2 行目と入れ替えてから OK
                If _Swap Then PressButton(Find(Of Control)(f, "btnDown"))
                ' The match dialog is answered only when it is shown modally. The test that opens
                ' it with Show presses its own buttons.
                PressButton(Find(Of Control)(f, "btnOK"))
            End If
        Next
    End Sub

    ''' <summary>出荷する SQL から年度データベースを作り、先生・学級・児童（名簿順）の行を入れる</summary>
    Private Shared Sub NewDB(ByVal prmFile As String, ByVal prmTeacherId As String, ByVal prmTeacherNm As String, ByVal prmTeacherKbn As Integer,
                             ByVal prmClassId As String, ByVal ParamArray prmPupils As String())
        ' The file has to be created successfully before the shipped schema in main.sql is run on
        ' it.
        Assert.True(clsDB.CreateDataBase(prmFile))
        Execute(prmFile, DataSql("main.sql"))
        AddTeacher(prmFile, prmTeacherId, prmTeacherNm, prmTeacherKbn, prmClassId, prmPupils)
    End Sub

    ''' <summary>先生・学級・児童（名簿順）の行を入れる</summary>
    Private Shared Sub AddTeacher(ByVal prmFile As String, ByVal prmTeacherId As String, ByVal prmTeacherNm As String, ByVal prmTeacherKbn As Integer,
                                  ByVal prmClassId As String, ByVal ParamArray prmPupils As String())
        Dim db As New clsDB
        db.Connect(prmFile, False)
        ' The year is fixed at 2024, and the remaining flag columns are 0.
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei, NiniHanei, DataDel, TimeStamp) VALUES (?, 2024, ?, ?, 0, 0, 0, 0)", prmTeacherId, prmTeacherNm, prmTeacherKbn)
        ' An empty class ID gives a teacher without a class, as on the other machine in the first
        ' test.
        If Not String.IsNullOrEmpty(prmClassId) Then
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, ?, ?, 1)", prmClassId, prmTeacherId)
        End If
        For i As Integer = 0 To prmPupils.Length - 1
            ' Pupil IDs are the teacher ID plus a four-digit sequence, for example T1 & "0001" for
            ' the first name.
            Dim jidoId As String = prmTeacherId & (i + 1).ToString("0000")
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, 2024, ?, ?, '', '1')", jidoId, prmClassId, prmPupils(i))
            ' MeiboNo and SyusekiNo both take the argument position plus one, so the order of
            ' prmPupils is the roster order.
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", prmClassId, prmClassId, jidoId, i + 1, i + 1)
        Next
        db.DisConnect(True)
    End Sub

    ''' <summary>ログインと同じく先生の G_ 値と G_DB・G_SY・G_TC を置く</summary>
    Private Sub ログイン(ByVal prmTeacherId As String, ByVal prmTeacherKbn As Integer, Optional ByVal prmFile As String = Nothing)
        ' Without a file argument, the shared test database is used.
        If prmFile Is Nothing Then prmFile = _DBFile
        ComShare.GL.Path.P_DBPass = prmFile
        ComShare.GL.Path.P_ORIGINALDB = prmFile
        ComShare.GL.Path.P_CURRENTDB = prmFile
        ComShare.GL.clsGlobal.G_TeacherId = prmTeacherId
        ComShare.GL.clsGlobal.G_TeacherKbn = prmTeacherKbn
        先生のデータを読む(prmFile, prmTeacherId)
    End Sub

    ''' <summary>子画面を開いて［実行］を押す</summary>
    Private Shared Sub RunDialog(ByVal prmForm As Form)
        ' Using disposes the form even when the OK handler throws or a later assertion fails.
        Using prmForm
            prmForm.Show()
            ' DoEvents lets the form finish loading before its button is pressed. Any dialogs that
            ' OK opens are answered by the timer.
            Application.DoEvents()
            PressButton(Find(Of Control)(prmForm, "btnOK"))
        End Using
    End Sub

    ''' <summary>
    ''' 全データの書き出し: 書き出したファイルは先生のクラスの児童と評価の行を持ち、
    ''' 別のパソコン（先生だけの空の年度データベース）で読み込むと、同じ児童と評価と標準時数がその先生の ID で入る
    ''' </summary>
    <Fact>
    Public Sub 全データの書き出しはクラスの行を持ち空のデータベースに読み込める()
        ' The class ID is T1 & "01", 小野 becomes 0001, and 佐藤 becomes 0002.
        NewDB(_DBFile, T1, "山田", 0, T1 & "01", "小野 さくら", "佐藤 はると")
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 3, 11, 11, 'A', 0)", T1 & "0002")
        Execute(_DBFile, "INSERT INTO M_JISUU (TeacherId, Nendo, ClassId, Nen, SubjectSeqNo, Default1) VALUES (?, 2024, ?, 3, 1, 32)", T1, T1 & "01")
        ログイン(T1, 0)

        Dim export As String = Path.Combine(_Dir, "書き出し.db")
        _FileName = export
        ' F_Write's file dialog receives the export path from _FileName through AnswerDialogs.
        RunDialog(New PRJ_DataKanri.F_Write)

        ' A full export records type 0 together with the teacher's ID and name.
        Assert.Equal({"0|" & T1 & "|山田"}, Rows(export, "SELECT ExportType, TeacherId, TeacherNm FROM M_EXPORT").ToArray())
        Assert.Equal({T1 & "0001|小野 さくら", T1 & "0002|佐藤 はると"}, Rows(export, "SELECT JidoId, Name FROM D_JIDO ORDER BY JidoId").ToArray())
        Assert.Equal({T1 & "01|" & T1 & "0002|2"}, Rows(export, "SELECT ClassIdJido, JidoId, MeiboNo FROM D_JIDO_CLASS WHERE MeiboNo = 2").ToArray())
        Assert.Equal({T1 & "0002|A"}, Rows(export, "SELECT JidoId, Hyoka FROM D_AYUMI_HYOKA").ToArray())

        '別のパソコン: 同じ名前の先生（別の ID）だけがいる年度データベース
        Const T9 As String = "T000000000000009"
        ' The second machine's database is made at the same path, holding only T9 and no class.
        ' The assertions that follow find no T1 rows in it.
        NewDB(_DBFile, T9, "山田", 0, String.Empty)
        ログイン(T9, 0)
        _FileName = export
        Dim frm As New PRJ_DataKanri.F_Read
        RunDialog(frm)

        ' After import the class and pupil IDs carry the reading teacher's ID: T9 & "01" and T9 &
        ' "0001" in place of the T1 forms.
        Assert.Equal({T9 & "01|3|1"}, Rows(_DBFile, "SELECT ClassId, Nen, Kumi FROM M_CLASS WHERE TeacherId = ?", T9).ToArray())
        Assert.Equal({T9 & "0001|小野 さくら", T9 & "0002|佐藤 はると"}, Rows(_DBFile, "SELECT JidoId, Name FROM D_JIDO ORDER BY JidoId").ToArray())
        Assert.Equal({T9 & "0002|A"}, Rows(_DBFile, "SELECT JidoId, Hyoka FROM D_AYUMI_HYOKA").ToArray())
        ' The standard-hours row keeps Default1 = 32 under the new teacher and class IDs.
        Assert.Equal({T9 & "|" & T9 & "01|32"}, Rows(_DBFile, "SELECT TeacherId, ClassId, Default1 FROM M_JISUU").ToArray())
    End Sub

    ''' <summary>
    ''' 先生の登録（F_SENSEI・F_CLASS）で作った先生が全データを書き出し、同じ年度データベースに読み込み直しても、
    ''' 学級の行は先生の今のクラス（次のログインで開くクラス）の ID のまま
    ''' </summary>
    <Fact>
    Public Sub 登録した先生の全データを読み込み直しても今のクラスが残る()
        ' The fixed-data database is made and closed at once, because only its file is needed.
        ComShare.GL.Path.P_FixPass = Path.Combine(_Dir, "2024fixdata.db")
        TestSupport.NewDB(_Dir, "2024fixdata.db", "fix.sql").DisConnect(True)
        ' SY is built while the new main database is connected. The connection is then closed
        ' before the registration screens run.
        ComDB.DBGlobal.G_DB = TestSupport.NewDB(_Dir, "2024data.db", "main.sql")
        ComDB.DBGlobal.G_SY = New TaldeLix.SY(ComDB.DBGlobal.G_DB)
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Dim teacherId As String = Nothing
        ' WithDialogs runs the modal registration, and its second delegate receives each form f.
        ' BeginInvoke defers filling the form until its own message loop is running, since
        ' ShowDialog blocks.
        WithDialogs(Sub()
                        Using frm As New PRJ_ClassSensei.F_SENSEI
                            frm.ShowDialog()
                            ' The teacher ID is read from the form after ShowDialog returns and
                            ' before the form is disposed.
                            teacherId = frm.P_TC_INFO.TeacherId
                        End Using
                    End Sub,
                    Sub(f) f.BeginInvoke(New MethodInvoker(
                        Sub()
                            ' F_SENSEI needs only a name. The other form here gets rdbGakisei1,
                            ' grade 3 and class 1.
                            If TypeOf f Is PRJ_ClassSensei.F_SENSEI Then
                                Find(Of Control)(f, "txtTeacherNm").Text = "山田"
                            Else
                                Find(Of RadioButton)(f, "rdbGakisei1").Checked = True
                                Find(Of ComControl.ComClassicComboBox)(f, "cmbNen").SelectedValue = "3"
                                Find(Of Control)(f, "txtKumi").Text = "1"
                            End If
                            PressButton(Find(Of Control)(f, "btnOK"))
                        End Sub)))
        ログイン(teacherId, 0)
        _FileName = Path.Combine(_Dir, "書き出し.db")
        RunDialog(New PRJ_DataKanri.F_Write)
        RunDialog(New PRJ_DataKanri.F_Read)

        ' After export and import into the same database, the M_CLASS ID for grade 3, class 1 must
        ' still equal the teacher's NowClassId. Both sides are single-column row lists compared
        ' whole.
        Assert.Equal(Rows(_DBFile, "SELECT NowClassId FROM M_SENSEI"), Rows(_DBFile, "SELECT ClassId FROM M_CLASS WHERE Nen = 3 AND Kumi = '1'"))
    End Sub

    ''' <summary>
    ''' 専科の先生 T2（鈴木、3年1組の理科）が自分のパソコンで 3年1組の評価を入れ、クラスの専科データを
    ''' パスワード付きで書き出す。児童は担任と同じ 2 人で、名簿の順は逆。
    ''' </summary>
    Private Function 専科の受け渡しデータ(ByVal prmPassword As String) As String
        ' The subject teacher works in a separate folder, so the two machines' files never share a
        ' path.
        Dim senka As String = Path.Combine(_Dir, "senka", "2024data.db")
        Directory.CreateDirectory(Path.GetDirectoryName(senka))
        ' The roster is the reverse of the homeroom's: here 佐藤 is 0001 and 小野 is 0002.
        NewDB(senka, T2, "鈴木", 1, T2 & "01", "佐藤 はると", "小野 さくら")
        ' This registers T2 as teaching subject 4 for grade 3.
        Execute(senka, "INSERT INTO M_SENKA_TANTO (TeacherId, Nendo, Nen, Gaki, SubjectCd, KamokuId) VALUES (?, 2024, 3, 0, 4, 0)", T2)
        ' 佐藤 gets B and 小野 gets A in subject 4.
        Execute(senka, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 4, 11, 11, 'B', 0)", T2 & "0001")
        Execute(senka, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 4, 11, 11, 'A', 0)", T2 & "0002")
        ログイン(T2, 1, senka)

        Dim export As String = Path.Combine(_Dir, "受け渡し.db")
        _FileName = export
        Using frm As New PRJ_DataKanri.F_Write
            frm.Show()
            Application.DoEvents()
            ' The subject-data option is chosen on the shown form before OK, and the password
            ' typed here goes into the export.
            Find(Of RadioButton)(frm, "rdbSenkaData").Checked = True
            Find(Of Control)(frm, "txtPassword").Text = prmPassword
            PressButton(Find(Of Control)(frm, "btnOK"))
        End Using
        Return export
    End Function

    ''' <summary>担任 T1（山田、3年1組）の年度データベース。理科と算数の評価が入っている</summary>
    Private Sub 担任のデータ()
        ' In the homeroom data, 小野 is 0001, with C in subject 4 and A in subject 3.
        NewDB(_DBFile, T1, "山田", 0, T1 & "01", "小野 さくら", "佐藤 はると")
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 4, 11, 11, 'C', 0)", T1 & "0001")
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 3, 11, 11, 'A', 0)", T1 & "0001")
        ログイン(T1, 0)
    End Sub

    ''' <summary>学級担任の読み込みで「専科の先生から受け渡されたクラスの評価・評定」を選んで実行する</summary>
    Private Shared Sub 専科のデータを読み込む()
        Using frm As New PRJ_DataKanri.F_Read
            frm.Show()
            Application.DoEvents()
            ' The file, password and name-match dialogs that follow OK are answered by
            ' AnswerDialogs from _FileName, _Password and _Swap.
            Find(Of RadioButton)(frm, "rdbData3").Checked = True
            PressButton(Find(Of Control)(frm, "btnOK"))
        End Using
    End Sub

    ''' <summary>
    ''' 専科の受け渡し: 専科の先生がパスワード付きで書き出したクラスの専科データ（M_EXPORT の種類 2）を、
    ''' 学級担任がパスワードを入れ、児童名の確認をして読み込むと、専科の教科（理科）の評価が
    ''' 同じ名前の担任の児童の評価に置き換わり、ほかの教科はそのまま
    ''' </summary>
    <Fact>
    Public Sub 専科の受け渡しデータを担任が読み込むと専科の教科の評価が担任の児童に入る()
        Dim export As String = 専科の受け渡しデータ("abcd")
        ' The export has type 2 and carries the subject teacher's class, its grade and class
        ' number, and the password as typed.
        Assert.Equal({"2|" & T2 & "01|3|1|abcd"}, Rows(export, "SELECT ExportType, ClassId, Nen, Kumi, Password FROM M_EXPORT").ToArray())

        担任のデータ()
        _FileName = export
        _Password = "abcd"
        ' Row 1 of the match pairs roster number 1 on both sides, which is 佐藤 against 小野. Pressing
        ' ↓ moves 佐藤 down, so each name meets its own.
        _Swap = True
        専科のデータを読み込む()

        ' Matched by name, 小野 (T1 0001) gets the subject teacher's A in place of C, and 佐藤 (T1
        ' 0002) gets B. Subject 3's A is untouched.
        Assert.Equal({T1 & "0001|3|A", T1 & "0001|4|A", T1 & "0002|4|B"}, Rows(_DBFile, "SELECT JidoId, SubjectCd, Hyoka FROM D_AYUMI_HYOKA ORDER BY JidoId, SubjectCd").ToArray())
    End Sub

    ''' <summary>受け渡しのパスワードが違えば読み込まない（担任の評価はそのまま）</summary>
    <Fact>
    Public Sub 受け渡しのパスワードが違えば読み込まない()
        Dim export As String = 専科の受け渡しデータ("abcd")

        担任のデータ()
        _FileName = export
        ' The password is one character off, so the file is not read and 0001's subject 4 grade
        ' stays C.
        _Password = "abce"
        専科のデータを読み込む()

        Assert.Equal({T1 & "0001|3|A", T1 & "0001|4|C"}, Rows(_DBFile, "SELECT JidoId, SubjectCd, Hyoka FROM D_AYUMI_HYOKA ORDER BY JidoId, SubjectCd").ToArray())
    End Sub

    ''' <summary>
    ''' 終了時のバックアップから先生単位で復元すると、バックアップの後に変えた評価と消した児童が戻る
    ''' </summary>
    <Fact>
    Public Sub 終了時のバックアップから復元すると元のデータに戻る()
        NewDB(_DBFile, T1, "山田", 0, T1 & "01", "小野 さくら", "佐藤 はると")
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 3, 11, 11, 'A', 0)", T1 & "0002")
        ログイン(T1, 0)

        'ログアウトのときのバックアップ（F_Menu の終了と同じ）
        Using frm As New PRJ_DataKanri.F_Progress
            ' This is the same backup as at logout. The timer raises OnActivated for this form,
            ' because it never becomes active by itself on that display.
            frm.C_TC = ComDB.DBGlobal.G_TC
            frm.P_Backup = True
            frm.ShowDialog()
        End Using
        ' Exactly one backup file is expected, named from the year label, grade, class and teacher
        ' name.
        Assert.Single(Directory.GetFiles(ComShare.GL.Path.P_BackupPass, "令和6年度_3年1組_山田先生*.db"))

        ' After the backup, every grade becomes C and pupil 0001 is removed from both pupil
        ' tables.
        Execute(_DBFile, "UPDATE D_AYUMI_HYOKA SET Hyoka = 'C'")
        Execute(_DBFile, "DELETE FROM D_JIDO WHERE JidoId = ?", T1 & "0001")
        Execute(_DBFile, "DELETE FROM D_JIDO_CLASS WHERE JidoId = ?", T1 & "0001")

        Using frm As New PRJ_DataKanri.F_Restore
            frm.C_TC = ComDB.DBGlobal.G_TC
            frm.Show()
            Application.DoEvents()
            ' The first listed backup is chosen; the list is expected to hold the file just made.
            Find(Of ListBox)(frm, "lstData").SelectedIndex = 0
            PressButton(Find(Of Control)(frm, "btnOK"))
        End Using

        ' The restore brings back pupil 0001 and the A grade of 0002.
        Assert.Equal({T1 & "0001|小野 さくら", T1 & "0002|佐藤 はると"}, Rows(_DBFile, "SELECT JidoId, Name FROM D_JIDO ORDER BY JidoId").ToArray())
        Assert.Equal({T1 & "0002|A"}, Rows(_DBFile, "SELECT JidoId, Hyoka FROM D_AYUMI_HYOKA").ToArray())
    End Sub

    ''' <summary>
    ''' 児童名の確認: 専科側の児童は名簿の番号の行に並び、［↓］で動かした行の担任側の児童に対応する。
    ''' 片側しかいない行（？）は対応に入らない
    ''' </summary>
    <Fact>
    Public Sub 児童名の確認は並べた行どうしを対応させ片側だけの行は除く()
        ' c is the homeroom side (H IDs) and e is the subject side (S IDs). Roster numbers 1 and 2
        ' pair 小野 with 佐藤 and 佐藤 with 小野, and S3 has no partner.
        Dim c As New ComClass.CL With {.L_JD_BASE = New ComClass.LIST_JD_BASE()}
        c.L_JD_BASE.LIST = New List(Of ComClass.JD_BASE) From {Pupil("H1", 1, "小野 さくら"), Pupil("H2", 2, "佐藤 はると")}
        Dim e As New ComClass.CL With {.L_JD_BASE = New ComClass.LIST_JD_BASE()}
        e.L_JD_BASE.LIST = New List(Of ComClass.JD_BASE) From {Pupil("S1", 1, "佐藤 はると"), Pupil("S2", 2, "小野 さくら"), Pupil("S3", 3, "青木 ゆい")}

        NewDB(_DBFile, T1, "山田", 0, String.Empty)
        ログイン(T1, 0)
        Using frm As New PRJ_DataKanri.F_JidoMatch
            frm.C_TC = ComDB.DBGlobal.G_TC
            frm.E_TC = ComDB.DBGlobal.G_TC
            frm.C_CL = c
            frm.E_CL = e
            frm.P_Nen = 3
            frm.P_Kumi = "1"
            ' P_JidoMap starts empty and is filled on OK.
            frm.P_JidoMap = New Hashtable
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of FarPoint.Win.Spread.FpSpread)(frm, "FpSpread1").ActiveSheet
            ' Row 2 has only the subject-side pupil, so the homeroom column shows ？.
            Assert.Equal("？", sheet.Cells(2, 4).Text)
            PressButton(Find(Of Control)(frm, "btnDown"))
            PressButton(Find(Of Control)(frm, "btnOK"))

            ' Keys are subject-side IDs and values are homeroom IDs. After ↓, S1 (佐藤) meets H2
            ' (佐藤) and S2 (小野) meets H1 (小野), while S3 is left out.
            Assert.Equal({"S1>H2", "S2>H1"}, frm.P_JidoMap.Keys.Cast(Of String)().OrderBy(Function(k) k).Select(Function(k) k & ">" & CStr(frm.P_JidoMap(k))).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' 学級担任への成績受け渡し: 同じ年度データベースを使う専科の先生がクラスをパスワード付きで公開すると、
    ''' 学級担任は「専科の先生が公開したクラス」からパスワードを入れて、専科の教科の評価を読み込める
    ''' </summary>
    <Fact>
    Public Sub 専科の先生が公開したクラスの評価を担任が読み込める()
        担任のデータ()
        ' The subject teacher is added to the same database with the roster reversed: T2 0001 is
        ' 佐藤 and 0002 is 小野, and only 0002 has a grade (B).
        AddTeacher(_DBFile, T2, "鈴木", 1, T2 & "01", "佐藤 はると", "小野 さくら")
        Execute(_DBFile, "INSERT INTO M_SENKA_TANTO (TeacherId, Nendo, Nen, Gaki, SubjectCd, KamokuId) VALUES (?, 2024, 3, 0, 4, 0)", T2)
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka, KakuteiFlg) VALUES (?, 2024, 1, 4, 11, 11, 'B', 0)", T2 & "0002")

        ログイン(T2, 1)
        Using frm As New PRJ_DataKanri.F_Open
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of FarPoint.Win.Spread.FpSpread)(frm, "FpSpread1").ActiveSheet
            ' Row 2 of the class list is 3年1組. The check in column 2 publishes it, and column 3
            ' holds its password.
            Assert.Equal("3年1組", sheet.Cells(2, 1).Text)
            sheet.Cells(2, 2).Value = True
            sheet.Cells(2, 3).Value = "abcd"
            PressButton(Find(Of Control)(frm, "btnOK"))
        End Using
        ' Publishing sets PublicFlg to 1 and stores the password on T2's class row.
        Assert.Equal({"1|abcd"}, Rows(_DBFile, "SELECT PublicFlg, PassWord FROM M_CLASS WHERE TeacherId = ?", T2).ToArray())

        ログイン(T1, 0)
        _Password = "abcd"
        Using frm As New PRJ_DataKanri.F_Read
            frm.Show()
            Application.DoEvents()
            ' _Password answers the password dialog. _Swap is false, so the match dialog is
            ' accepted as shown.
            Find(Of RadioButton)(frm, "rdbData4").Checked = True
            PressButton(Find(Of Control)(frm, "btnOK"))
        End Using

        '名簿の番号どうしのまま OK にすると、専科の 2 番の評価は担任の 2 番に入り、専科が未入力の 1 番の理科はクリアされる
        Assert.Equal({T1 & "0001|3|A", T1 & "0002|4|B"}, Rows(_DBFile, "SELECT JidoId, SubjectCd, Hyoka FROM D_AYUMI_HYOKA WHERE JidoId LIKE ? ORDER BY JidoId, SubjectCd", T1 & "%").ToArray())
    End Sub

    ''' <summary>
    ''' This builds a pupil with only an ID, a roster number and a name, which is all F_JidoMatch is
    ''' given here.
    ''' </summary>
    Private Shared Function Pupil(ByVal prmJidoId As String, ByVal prmMeiboNo As Integer, ByVal prmName As String) As ComClass.JD_BASE
        Return New ComClass.JD_BASE With {.JidoId = prmJidoId, .MeiboNo = prmMeiboNo, .Name = prmName}
    End Function

End Class
