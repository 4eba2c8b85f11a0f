Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 起動・ログイン・メインメニュー（028_PRJLOGON）と先生の登録（011_PRJClassSensei）を、出荷する SQL から
''' 作った年度データベースで、画面のコードを通して確かめる。画面は見張り（タイマー）が操作する。
''' </summary>
Public Class LogonTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of this class for every test, so each test gets its own
    ''' GUID-named temp folder, and Dispose removes it recursively afterwards.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "LogonTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The year in the file name matches the 2024 that the constructor puts into G_Nendo; MakeDB
    ''' also writes 2024 into every row it inserts.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    ''' <summary>
    ''' Only the teacher-registration test creates this file, with fix.sql. The other tests just
    ''' leave P_FixPass pointing at a path that does not exist.
    ''' </summary>
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")

    ''' <summary>
    ''' Everything set here is shared static state, so the tests in this class depend on xUnit
    ''' running one class's tests one after another, which it does by default.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ' Tests that need a message box to appear set this back to True themselves, and Dispose
        ' restores True for whatever runs next.
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_FirstAnnounce = 1
        ComShare.GL.clsGlobal.G_Announce = 0
        ComShare.GL.clsGlobal.G_機能制限 = String.Empty
        ComShare.GL.clsGlobal.G_MaximumFileSize = Long.MaxValue
        ComShare.GL.clsGlobal.G_KidoPassword = String.Empty
        ComShare.GL.clsGlobal.G_TeacherId = String.Empty
        ComShare.GL.clsGlobal.G_ClassId = String.Empty
        ComShare.GL.Path.P_LanDBFlg = False
        ' The original, current and working database paths all point at the same test file, so
        ' whichever one the screen code reads, it opens the database that MakeDB built.
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ComShare.GL.Path.P_ManagementPass = Path.Combine(_Dir, "Management.db")
        ComShare.GL.Path.P_IconPass = _Dir
        ComShare.GL.Path.P_PdfPass = Path.Combine(_Dir, "PDF")
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' F_Login は起動時のスプラッシュ（mdlLogin の _StartSplash）を隠す
        LoginModule.GetField("_StartSplash").SetValue(Nothing, New PRJ_LOGON.F_StartSplash)
    End Sub

    ''' <summary>
    ''' G_DB is disconnected before the folder is deleted, so no open connection still holds the
    ''' database file inside it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' Finds the module by its full name in the assembly that holds F_Login. If the name does not
    ''' resolve this returns Nothing, and the GetField or GetMethod call that follows throws
    ''' NullReferenceException.
    ''' </summary>
    Private Shared ReadOnly Property LoginModule As Type
        Get
            Return GetType(PRJ_LOGON.F_Login).Assembly.GetType("PRJ_LOGON.mdlLogin")
        End Get
    End Property

    ''' <summary>SQL からデータベースを作る。prmTeacher に先生の行（ID・名前・区分・パスワード・秘密の質問・答え）があれば、3年1組の担任にする。</summary>
    Private Shared Sub MakeDB(ByVal prmFile As String, ByVal prmSql As String, ParamArray prmTeacher As Object())
        ' If database creation fails, the test stops here, before any SQL runs.
        Assert.True(clsDB.CreateDataBase(prmFile))
        Dim db As New clsDB
        db.Connect(prmFile, False)
        db.Execute(DataSql(prmSql), False)
        ' When no teacher values are passed, the ParamArray is empty and the database holds only
        ' what the SQL file creates. With ("T01", "山田", 0, "", -1, "") the class ID becomes
        ' "T01C001", and NowClassId and NowNen point the teacher at grade 3 of that class.
        If prmTeacher.Length > 0 Then
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Password, SecretCd, Answer, Gakisei, NGaki, NowClassId, NowNen) VALUES (?, 2024, ?, ?, ?, ?, ?, 0, 1, ?, 3)",
                             prmTeacher(0), prmTeacher(1), prmTeacher(2), prmTeacher(3), prmTeacher(4), prmTeacher(5), prmTeacher(0) & "C001")
            ' The class row reuses the derived ClassId with Nen 3 and Kumi '1'. This makes the
            ' teacher's NowClassId refer to an existing homeroom class (ClassKbn 0).
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, ?, ?, 1)", prmTeacher(0) & "C001", prmTeacher(0))
        End If
        ' The connection is closed again, so the screen code later opens the file on its own.
        db.DisConnect(True)
    End Sub

    ''' <summary>
    ''' Opens a fresh connection for each query, so it reads what the screens have already written.
    ''' It returns Nothing for no rows, otherwise the first column of the first row. Integer columns
    ''' and COUNT(*) come back as Long, which is why the tests compare against 0L.
    ''' </summary>
    Private Function Scalar(ByVal prmSql As String, ParamArray prmValues As Object()) As Object
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        Try
            Using dt As DataTable = db.FillParams(prmSql, prmValues)
                Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
            End Using
        Finally
            ' Runs on every path, including the Return inside Using and an exception from
            ' FillParams.
            db.DisConnect(True)
        End Try
    End Function

    ''' <summary>画面のコントロール（名前で探す）</summary>
    Private Shared Function Ctl(ByVal frm As Form, ByVal name As String) As Object
        ' With searchAllChildren set to True, Find also searches nested containers. Indexing (0)
        ' throws IndexOutOfRangeException when no control has the name, so a renamed control fails
        ' the test at once. The result is Object, so members such as TextValue or SelectedClass
        ' are bound late, at run time.
        Return frm.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' 画面のボタンを左クリックする（画像ボタンは MouseClick で、タブのようなチェックボタンは MouseDown で Click を
    ''' 起こす）。窓の管理のない画面ではフォーカスが移らないので、クリックの前の検証（フォーカスの移動）はしない。
    ''' </summary>
    Private Shared Sub 押す(ByVal btn As Control)
        ' The click goes straight to the button without any focus change, so validation of the
        ' control that had focus never runs.
        btn.CausesValidation = False
        ' A single left click at (1,1), just inside the button's top-left corner.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        ' The cast throws InvalidCastException for any control that is not a ComHimaButton, so
        ' this helper only works on those buttons.
        If CType(btn, ComControl.ComHimaButton).CheckButton Then
            ' Invoking Control's protected method through reflection still dispatches to the
            ' button's override, so the button's own click handling runs.
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {e})
        Else
            GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {e})
        End If
    End Sub

    ''' <summary>ログイン画面で先生を選び（先生の選択と同じく、先生IDを持たせて［ログイン］を使えるようにする）、パスワードを入れて［ログイン］</summary>
    Private Shared Sub ログインする(ByVal login As Form, ByVal prmTeacherId As String, ByVal prmPassword As String)
        ' The Tag carries the teacher ID, just as choosing a teacher on the screen would set it.
        Ctl(login, "btnTeacher").Tag = prmTeacherId
        Ctl(login, "btnLogin").Enabled = True
        Ctl(login, "txtPassword").TextValue = prmPassword
        押す(Ctl(login, "btnLogin"))
    End Sub

    ''' <summary>メインメニューからログアウトし、ログイン画面も閉じる</summary>
    Private Shared Sub ログアウトして閉じる(ByVal menu As Form)
        押す(Ctl(menu, "btnClose"))
        ' OpenForms is copied to an array first, because closing a form removes it from the
        ' collection during the loop. Closing F_Login ends the test's login.ShowDialog call.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf f Is PRJ_LOGON.F_Login Then f.Close()
        Next
    End Sub

    ''' <summary>
    ''' 見張り。画面が表示されたら、その型の名前に当てた操作を一度だけ（画面のメッセージループから）行う。
    ''' 画面の例外（システムエラーのメッセージ）は控えて閉じる。
    ''' </summary>
    Private Class 見張り
        Implements IDisposable
        ''' <summary>
        ''' Receives the title of every message box, plus "時間切れ" on timeout; most tests assert that
        ''' this list is empty.
        ''' </summary>
        Public ReadOnly Errors As New List(Of String)
        ''' <summary>出たメッセージの文</summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' Type names in the order their actions were started, one entry per form instance; tests
        ''' compare the exact sequence.
        ''' </summary>
        Public ReadOnly Seen As New List(Of String)
        ''' <summary>
        ''' Keyed by the short type name without namespace, so any two form types with the same name
        ''' share one action.
        ''' </summary>
        Private ReadOnly _Actions As New Dictionary(Of String, Action(Of Form))
        ''' <summary>
        ''' Tracks form instances rather than types, so a second instance of the same form type gets
        ''' its action again.
        ''' </summary>
        Private ReadOnly _Done As New HashSet(Of Form)
        Private _Ticks As Integer = 0
        ''' <summary>
        ''' A Windows Forms timer raises Tick on the UI thread through the message loop. It
        ''' therefore only fires while a loop is running, such as inside ShowDialog.
        ''' </summary>
        Private WithEvents _Timer As New Timer With {.Interval = 200, .Enabled = True}

        ''' <summary>
        ''' Arguments come in pairs of type name and action. An odd count makes prmActions(i + 1)
        ''' throw IndexOutOfRangeException, and a repeated name makes Dictionary.Add throw
        ''' ArgumentException.
        ''' </summary>
        Public Sub New(ByVal ParamArray prmActions As Object())
            For i As Integer = 0 To prmActions.Length - 1 Step 2
                _Actions.Add(CStr(prmActions(i)), CType(prmActions(i + 1), Action(Of Form)))
            Next
        End Sub

        Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
            ' 30 秒たっても終わらなければ、開いている画面をすべて閉じて打ち切る（テストが止まらないように）
            _Ticks += 1
            ' 150 ticks of 200 ms each is 30 seconds.
            If _Ticks > 150 Then
                Errors.Add("時間切れ")
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    f.Close()
                Next
                Return
            End If
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                ' Message boxes are matched by type name and closed at once. Their title goes to
                ' Errors and their text, read from the private field msgbox_text, goes to
                ' Messages.
                If f.GetType().Name = "MessageBoxForm" Then
                    Errors.Add(f.Text)
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.Close()
                ElseIf f.Visible AndAlso Not _Done.Contains(f) AndAlso _Actions.ContainsKey(f.GetType().Name) Then
                    ' The form is marked done before its action is posted, so later ticks cannot
                    ' start it a second time.
                    _Done.Add(f)
                    Seen.Add(f.GetType().Name)
                    Dim act As Action(Of Form) = _Actions(f.GetType().Name)
                    ' BeginInvoke queues the action, so the Tick handler returns first. An action
                    ' that opens a modal dialog pumps messages, and the timer keeps ticking inside
                    ' it to handle the next forms.
                    f.BeginInvoke(New MethodInvoker(Sub() act(f)))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Disposing the timer stops further ticks once the test leaves the Using block.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            _Timer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub パスワードのない先生はログインしてクラスのメニューを開きログアウトで表示を保存する()
        ' An empty password and secret code -1 give a teacher who logs in straight from the login
        ' screen.
        MakeDB(_DBFile, "main.sql", "T01", "山田", 0, "", -1, "")
        Dim menuTitle As String = Nothing

        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f) ログインする(f, "T01", "")),
            "F_Menu", New Action(Of Form)(Sub(f)
                                              ' The title is read before logout, because closing
                                              ' the menu disposes the form.
                                              menuTitle = f.Text
                                              ログアウトして閉じる(f)
                                          End Sub))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            ' Checked inside the Using block while the watcher still exists; any message box shown
            ' during the flow fails the test here.
            Assert.Empty(w.Errors)
        End Using

        ' The title is the constant prefix followed by the year, grade and class, and the
        ' teacher's name from MakeDB.
        Assert.Equal(ComShare.CS.clsCst.C_Title & "2024 3年1組-山田先生", menuTitle)
        ' ログアウトで、表示中の予定の種類と学級が保存される
        Assert.Equal("1", Scalar("SELECT S01 FROM M_PRINT_DEFAULT WHERE TeacherId = ? AND Title = 'MainMenu'", "T01"))
        Assert.Equal("T01C001", Scalar("SELECT NowClassId FROM M_SENSEI WHERE TeacherId = ?", "T01"))
    End Sub

    ''' <summary>
    ''' 専科の先生（3年算数、クラス 3年1組）はログインすると、学級の箱に自分のクラスが出て、そのクラスが表示中の
    ''' クラスになる（ログアウトで残る）
    ''' </summary>
    <Fact>
    Public Sub 専科の先生はログインすると自分のクラスが表示中のクラスになる()
        ' This teacher has TeacherKbn 1, where the other login tests use 0.
        MakeDB(_DBFile, "main.sql", "T05", "佐藤", 1, "", -1, "")
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' The UPDATE has no WHERE clause, but MakeDB inserted only one M_CLASS row, so that row is
        ' the only one changed.
        db.ExecuteParams("UPDATE M_CLASS SET ClassKbn = 1")
        ' Gives T05 grade 3, subject code 3, which the summary above describes as grade-3
        ' arithmetic.
        db.ExecuteParams("INSERT INTO M_SENKA_TANTO (TeacherId, Nen, SubjectCd) VALUES ('T05', 3, 3)")
        db.DisConnect(True)
        Dim classId As String = Nothing

        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f) ログインする(f, "T05", "")),
            "F_Menu", New Action(Of Form)(Sub(f)
                                              ' SelectedClass is read late-bound from the combo
                                              ' box while the menu is still open.
                                              classId = Ctl(f, "cmbClass").SelectedClass
                                              ログアウトして閉じる(f)
                                          End Sub))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            Assert.Empty(w.Errors)
        End Using

        Assert.Equal("T05C001", classId)
        ' After logout, the class shown in the combo box is also the NowClassId stored for the
        ' teacher.
        Assert.Equal("T05C001", Scalar("SELECT NowClassId FROM M_SENSEI WHERE TeacherId = ?", "T05"))
    End Sub

    <Fact>
    Public Sub パスワードが違うと秘密の質問に進み正しいパスワードならログインする()
        ' Password "abcd1" with secret code 1 and its answer; the first login attempt below uses a
        ' different password.
        MakeDB(_DBFile, "main.sql", "T02", "鈴木", 0, "abcd1", 1, "はなこ")
        Dim question As String = Nothing
        Dim menuOpened As Boolean = False

        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f)
                                               ' 間違えたパスワードは秘密の質問（閉じると、ログイン画面に戻る）、次に正しいパスワード
                                               ログインする(f, "T02", "wrong1")
                                               ログインする(f, "T02", "abcd1")
                                           End Sub),
            "F_Secret", New Action(Of Form)(Sub(f)
                                                ' The label's text is read before the secret screen
                                                ' is closed.
                                                question = CType(Ctl(f, "lblQuestion"), Label).Text
                                                f.Close()
                                            End Sub),
            "F_Menu", New Action(Of Form)(Sub(f)
                                              menuOpened = True
                                              ログアウトして閉じる(f)
                                          End Sub))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            Assert.Empty(w.Errors)
        End Using

        Assert.Equal("母親の旧姓は？", question)
        ' Proves the second, correct password reached the menu after the secret-question screen
        ' was closed.
        Assert.True(menuOpened)
    End Sub

    <Fact>
    Public Sub 最初の先生の登録は先生とクラスを保存する()
        ' No teacher values are passed, so MakeDB adds no teacher or class rows and registration
        ' starts from what main.sql alone provides.
        MakeDB(_DBFile, "main.sql")
        MakeDB(_FixFile, "fix.sql")
        ' The registration screens use the global connection and G_SY. G_SY is built while G_DB is
        ' connected, and then the connection is closed.
        ComDB.DBGlobal.G_DB = New clsDB
        ComDB.DBGlobal.G_DB.Connect(_DBFile, False)
        ComDB.DBGlobal.G_SY = New TaldeLix.SY(ComDB.DBGlobal.G_DB)
        ComDB.DBGlobal.G_DB.DisConnect(True)

        Dim result As DialogResult
        Dim classId As String = Nothing
        Dim teacher As ComTeacher.TC_INFO = Nothing
        Using w As New 見張り(
            "F_SENSEI", New Action(Of Form)(Sub(f)
                                                Ctl(f, "txtTeacherNm").Text = "佐藤"
                                                ' Checking kbn 0 here is what makes TeacherKbn read
                                                ' 0L below.
                                                CType(Ctl(f, "rdbTeacherKbn0"), RadioButton).Checked = True
                                                押す(Ctl(f, "btnOK"))
                                            End Sub),
            "F_CLASS", New Action(Of Form)(Sub(f)
                                               CType(Ctl(f, "rdbGakisei1"), RadioButton).Checked = True
                                               CType(Ctl(f, "rdbSingle"), RadioButton).Checked = True
                                               ' SelectedValue "3" and Kumi "2" are what the
                                               ' M_CLASS query below looks up (Nen = 3, Kumi =
                                               ' '2').
                                               Ctl(f, "cmbNen").SelectedValue = "3"
                                               Ctl(f, "txtKumi").Text = "2"
                                               押す(Ctl(f, "btnOK"))
                                           End Sub))
            Using frm As New PRJ_ClassSensei.F_SENSEI
                result = frm.ShowDialog()
                ' ClassId and P_TC_INFO are read after ShowDialog returns and before the Using
                ' block disposes the form.
                classId = frm.ClassId
                teacher = frm.P_TC_INFO
            End Using
            Assert.Empty(w.Errors)
            ' Shows that exactly these two screens appeared, in this order, and nothing else.
            Assert.Equal({"F_SENSEI", "F_CLASS"}, w.Seen.ToArray())
        End Using

        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("佐藤", Scalar("SELECT TeacherNm FROM M_SENSEI WHERE TeacherId = ?", teacher.TeacherId))
        Assert.Equal(0L, Scalar("SELECT TeacherKbn FROM M_SENSEI WHERE TeacherId = ?", teacher.TeacherId))
        Assert.Equal(0L, Scalar("SELECT Gakisei FROM M_SENSEI WHERE TeacherId = ?", teacher.TeacherId))
        Assert.Equal(classId, Scalar("SELECT NowClassId FROM M_SENSEI WHERE TeacherId = ?", teacher.TeacherId))
        ' The class row found by the generated ClassId has grade 3, class 2 and belongs to the new
        ' teacher.
        Assert.Equal(teacher.TeacherId, Scalar("SELECT TeacherId FROM M_CLASS WHERE ClassId = ? AND Nen = 3 AND Kumi = '2' AND Nendo = 2024", classId))
    End Sub

    <Fact>
    Public Sub メニューの機能はその部品の画面を開く()
        MakeDB(_DBFile, "main.sql", "T01", "山田", 0, "", -1, "")
        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f) ログインする(f, "T01", "")),
            "F_Menu", New Action(Of Form)(Sub(f)
                                              ' 基本設定のタブの「クラス情報の変更」。タブのボタンはどれもその中央でクリックを受ける（座席表が隣に隠れない）
                                              押す(Ctl(f, "btnMenu6"))
                                              ' Checks the nine item buttons, btnKomoku1 to
                                              ' btnKomoku9.
                                              For Each i As Integer In Enumerable.Range(1, 9)
                                                  Dim btn As Control = Ctl(f, "btnKomoku" & i.ToString)
                                                  ' Integer division picks the centre; for example, a
                                                  ' button 101 by 31 gives the point (50, 15).
                                                  If btn.Visible Then Assert.Same(btn, ControlAt(btn, New Drawing.Point(btn.Width \ 2, btn.Height \ 2)))
                                                  ' The shared Object.Equals compares the boxed
                                                  ' values, so it is False when Tag is Nothing or
                                                  ' holds a different type than the enum value. The
                                                  ' matching button opens F_CLASS_JIDO, which the
                                                  ' watcher closes.
                                                  If Equals(btn.Tag, ComShare.CS.clsCst.メニューNO.クラス情報の変更) Then 押す(btn)
                                              Next
                                              ログアウトして閉じる(f)
                                          End Sub),
            "F_CLASS_JIDO", New Action(Of Form)(Sub(f) f.Close()))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            Assert.Empty(w.Errors)
            ' The watcher must have seen the class screen opened from the menu, after login and
            ' menu.
            Assert.Equal({"F_Login", "F_Menu", "F_CLASS_JIDO"}, w.Seen.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' クラスデータを残さずに書き出した先生（DataDel = 1）の次のログイン：そのことを欠けのない文で知らせ、データ管理を開く
    ''' </summary>
    <Fact>
    Public Sub クラスデータを残さず書き出した先生はログインで知らせを見てデータ管理に進む()
        MakeDB(_DBFile, "main.sql", "T01", "山田", 0, "", -1, "")
        ' DataDel = 1 marks the teacher as having written out the class data without keeping it.
        Execute(_DBFile, "UPDATE M_SENSEI SET DataDel = 1 WHERE TeacherId = ?", "T01")
        ' Messages are shown in this test so the watcher can capture the notice text.
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f) ログインする(f, "T01", "")),
            "F_DataKanri", New Action(Of Form)(Sub(f)
                                                   ' データ管理を閉じると、メニューが開き終わる。それからログアウトする
                                                   ComShare.GL.clsGlobal.G_ShowMessage = False
                                                   f.Close()
                                                   ' First throws if no F_Menu is open at this point.
                                                   Dim menu As Form = Application.OpenForms.OfType(Of PRJ_LOGON.F_Menu)().First()
                                                   ' Logout is queued on the menu's message loop
                                                   ' instead of being called inside this action.
                                                   menu.BeginInvoke(New MethodInvoker(Sub() ログアウトして閉じる(menu)))
                                               End Sub))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            ' Exactly one message was shown, and its two sentences are joined by CRLF.
            Assert.Equal({"クラスデータが書き出されています。" & vbCrLf & "「データ管理」からクラスデータの読み込みを行ってください。"}, w.Messages.ToArray())
            Assert.Equal({"F_Login", "F_DataKanri"}, w.Seen.ToArray())
            ' Only the timeout is checked here, because the notice's title is also recorded in
            ' Errors.
            Assert.DoesNotContain("時間切れ", w.Errors)
        End Using
    End Sub

    <Fact>
    Public Sub 初回のお知らせはOKで設定ファイルに残り次の起動では出ない()
        ' お知らせの選択はプログラムのフォルダの設定ファイル（SystemInfo.xml）に残る
        Dim strSetting As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ComShare.clsUtil.C_SettingFile)
        Try
            ' File.Delete does nothing when the file does not exist, so a first run does not fail
            ' here.
            File.Delete(strSetting)
            ' F_Login と同じく、初回のお知らせとして出して OK を押す
            Using w As New 見張り("F_VersionUp", New Action(Of Form)(Sub(f) 押す(Ctl(f, "btnOK"))))
                Using frm As New PRJ_LOGON.F_VersionUp With {.P_初回確認 = True}
                    frm.ShowDialog()
                End Using
                Assert.Empty(w.Errors)
            End Using
            ' 次の起動（mdlLogin.Main）は設定ファイルを読み直し、FirstAnnounce が 0 のときだけお知らせを出す
            ComShare.clsUtil.SetSystemInfo()
            Assert.Equal(1, ComShare.GL.clsGlobal.G_FirstAnnounce)
            Assert.Equal(1, ComShare.GL.clsGlobal.G_Announce)
        Finally
            ' Removes the file so later tests and later runs start without it.
            File.Delete(strSetting)
        End Try
    End Sub

    <Fact>
    Public Sub 機能制限の解除ファイルがなければ制限のまま起動する()
        ' 解除ファイルはプログラム（ここではテストの実行ファイル）と同じフォルダ
        Assert.False(IO.File.Exists(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "FunctionRestrictionRelease.db")))
        ' 起動はプログラムのフォルダの Data にある年度データベースを開く
        Dim dataDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        ' A fixed path under the binaries' folder, unlike the other tests' temp folder, so the
        ' Finally block below deletes it.
        Dim dbFile As String = Path.Combine(dataDir, "2024data.db")
        Directory.CreateDirectory(dataDir)
        MakeDB(dbFile, "main.sql")
        Dim restriction As String = Nothing
        Try
            Using w As New 見張り(
                "F_VersionUp", New Action(Of Form)(Sub(f) f.Close()),
                "F_NenkanSidoAlert", New Action(Of Form)(Sub(f)
                                                             restriction = ComShare.GL.clsGlobal.G_機能制限
                                                             f.Close()
                                                         End Sub),
                "F_SENSEI", New Action(Of Form)(Sub(f)
                                                    f.Close()
                                                    For Each l As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                                        ' F_Login is closed through BeginInvoke, after the
                                                        ' registration screen's own close has been handled.
                                                        If TypeOf l Is PRJ_LOGON.F_Login Then l.BeginInvoke(New MethodInvoker(Sub() l.Close()))
                                                    Next
                                                End Sub))
                ' Invoke with no arguments only works if Main takes no parameters. Main runs the
                ' whole startup, and the watcher closes each screen as it appears.
                LoginModule.GetMethod("Main").Invoke(Nothing, Nothing)
                Assert.Empty(w.Errors)
                Assert.Equal({"F_VersionUp", "F_NenkanSidoAlert", "F_SENSEI"}, w.Seen.ToArray())
            End Using
        Finally
            ' Main can leave the global connection open, so it is closed before the file is
            ' deleted; the Data folder itself is left in place.
            If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
            IO.File.Delete(dbFile)
        End Try
        ' 認証コードは行にない（NULL）ので、年間指導計画版のまま
        Assert.Equal("000000", restriction)
    End Sub

    ''' <summary>
    ''' データの移動（F_DBAdmin）で、コピーの途中（ここでは AUTH フォルダが無い）で止まっても、元の年度データベースは
    ''' 消えず、保存先もそのまま
    ''' </summary>
    <Fact>
    Public Sub データの移動がコピーの途中で止まっても元のデータベースは残る()
        ' Builds the old location and points the global paths at it.
        Dim oldDir As String = データの置き場所()
        Dim newDir As String = Path.Combine(_Dir, "new")
        Directory.CreateDirectory(newDir)
        ' The form is never shown; OnOkButton is called on it directly.
        Using frm As New PRJ_LOGON.F_DBAdmin
            Ctl(frm, "txtPath").Text = newDir
            ' Reflection wraps any exception thrown inside OnOkButton in
            ' TargetInvocationException.
            Assert.Throws(Of TargetInvocationException)(Sub() OkButton(frm))
        End Using
        Assert.True(File.Exists(Path.Combine(oldDir, "2024data.db")))
        ' The stored database path still names the old location after the failed move.
        Assert.Equal(Path.Combine(oldDir, "2024data.db"), ComShare.GL.Path.P_DBPass)
    End Sub

    ''' <summary>データの移動（F_DBAdmin）で、移動先に今の保存先を末尾の区切り付きで入れると、同じ保存先として断る</summary>
    <Fact>
    Public Sub データの移動は末尾に区切りのある今の保存先を断る()
        Dim oldDir As String = データの置き場所()
        ' AUTH exists here, so the move cannot stop on the missing folder the way it does in the
        ' previous test.
        Directory.CreateDirectory(Path.Combine(oldDir, "AUTH"))
        Using frm As New PRJ_LOGON.F_DBAdmin
            Ctl(frm, "txtPath").Text = oldDir & Path.DirectorySeparatorChar
            ' The result of OnOkButton is converted with CBool; False means the move was refused.
            Assert.False(CBool(OkButton(frm)))
        End Using
        Assert.True(File.Exists(Path.Combine(oldDir, "2024data.db")))
    End Sub

    ''' <summary>年度データベース（画像・XML のフォルダ付き）を置いたフォルダ。パスをそこに向ける</summary>
    Private Function データの置き場所() As String
        ' Lies under _Dir, so Dispose deletes it with everything else.
        Dim oldDir As String = Path.Combine(_Dir, "old")
        Directory.CreateDirectory(Path.Combine(oldDir, "Image"))
        Directory.CreateDirectory(Path.Combine(oldDir, "Xml"))
        MakeDB(Path.Combine(oldDir, "2024data.db"), "main.sql")
        ComShare.GL.Path.P_DBPass = Path.Combine(oldDir, "2024data.db")
        ComShare.GL.Path.P_ORIGINALDB = ComShare.GL.Path.P_DBPass
        ComShare.GL.Path.P_ImagePass = Path.Combine(oldDir, "Image")
        ComShare.GL.Path.P_XmlPass = Path.Combine(oldDir, "Xml")
        Return oldDir
    End Function

    ''' <summary>画面の［OK］の処理（OnOkButton）の結果</summary>
    Private Shared Function OkButton(ByVal frm As Form) As Object
        ' With NonPublic and Instance, GetMethod only finds a non-public instance method. If none
        ' is found it returns Nothing, and the Invoke call throws NullReferenceException.
        Return frm.GetType().GetMethod("OnOkButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
    End Function

    ''' <summary>
    ''' 全校週案の設定の書出読込（83）と授業予定表作成不可設定（84）は、開く前に取った週案のロックを、閉じると外す
    ''' （残ると、ほかの先生は週案を開けない）
    ''' </summary>
    <Fact>
    Public Sub 週案の設定の画面は閉じると週案のロックを外す()
        MakeDB(_DBFile, "main.sql", "T01", "山田", 0, "", -1, "")
        Dim locks As New List(Of Object)
        Using w As New 見張り(
            "F_Login", New Action(Of Form)(Sub(f) ログインする(f, "T01", "")),
            "F_Menu", New Action(Of Form)(Sub(f)
                                              For Each menuNo As String In {"83", "84"}
                                                  ' MenuExecute is non-public and takes the menu
                                                  ' number as a String. The lock count is read right
                                                  ' after each call returns.
                                                  f.GetType().GetMethod("MenuExecute", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, New Object() {menuNo})
                                                  locks.Add(Scalar("SELECT COUNT(*) FROM M_SYUUAN_LOCK"))
                                              Next
                                              ログアウトして閉じる(f)
                                          End Sub),
            "F_ZenkoReadWrite", New Action(Of Form)(Sub(f) f.Close()),
            "F_SetteiOpen", New Action(Of Form)(Sub(f) f.Close()))
            Using login As New PRJ_LOGON.F_Login
                login.ShowDialog()
            End Using
            Assert.Empty(w.Errors)
            Assert.Equal({"F_Login", "F_Menu", "F_ZenkoReadWrite", "F_SetteiOpen"}, w.Seen.ToArray())
        End Using
        ' Both counts must be zero: the lock taken for 83 and the lock taken for 84 are each gone
        ' after their screens close.
        Assert.Equal(New Object() {0L, 0L}, locks.ToArray())
    End Sub

End Class
