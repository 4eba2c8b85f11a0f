Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 得点入力（単元テスト 単元別入力 F_Tokuten・集計表入力 F_TokutenS）と Excel 持出・読込（PRJ_ExcelReadWrite）を、
''' 出荷する SQL から作った年度データベースの先生・学級で、画面のコードを通して確かめる。
''' </summary>
Public Class ScoreEntryTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder named with a new GUID. xUnit creates a
    ''' fresh instance for every Fact, so databases and workbooks from one test never reach another.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "ScoreEntryTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' ログイン creates both the main year database and the fixed database inside _Dir. P_CURRENTDB and
    ''' P_FixPass point the screens at these two files.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")

    '得点の列（F_Tokuten：児童名の次から）、合計・欠の列
    Private Const COL_Kanten1 As Integer = 2
    ''' <summary>
    ''' Row 1 of FpSpread1 holds the point allocation. With two viewpoints of 50 points each, the
    ''' total column in that row reads 100.
    ''' </summary>
    Private Const COL_Goukei As Integer = 7
    ''' <summary>
    ''' First child's row; the second child, T010002, is the row after it.
    ''' </summary>
    Private Const ROW_Jido1 As Integer = 2

    ''' <summary>
    ''' Sets the shared globals the screens read: year 2024, teacher T01, class T01C01, grade 3,
    ''' term 1, subject 3. ログイン overwrites G_SubjectCd for tests that build a unit of another
    ''' subject.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        ' These are shared globals that outlive this instance. That is why Dispose sets
        ' G_ShowMessage back to True.
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ' P_ExcelPass points to an Excel folder under the test output directory rather than into
        ' _Dir, so its contents are not deleted with the temporary folder.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ' The tests compare ErrorLog() with an empty string after each step. A screen error that
        ' is only written to this file therefore still fails the test.
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' 画面のエラーの知らせ（MessageBox）で止まらないよう閉じる。エラーはログに残る。
        _Watch.Interval = 100
        ' A Windows Forms timer ticks on the UI thread, and only while messages are pumped. It
        ' therefore fires inside DoEvents and inside the message loop of a modal dialog, which is
        ' exactly when a shown dialog is waiting for an answer.
        AddHandler _Watch.Tick, Sub() AnswerDialogs()
        _Watch.Start()
    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so _Watch already exists when the
    ''' constructor starts it, even though it is declared below.
    ''' </summary>
    Private ReadOnly _Watch As New Timer
    ''' <summary>ファイルの選択に答えるファイル名（順に使う）</summary>
    Private ReadOnly _Files As New Queue(Of String)
    ''' <summary>開いた子画面（ダイアログ）を操作する手順（順に使う）</summary>
    Private ReadOnly _Dialogs As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Holds the forms that were already given a file name or an action. Without this list, a
    ''' dialog still open on the next tick, 100 ms later, would take a second file name or action
    ''' meant for a later dialog.
    ''' </summary>
    Private ReadOnly _Answered As New List(Of Form)

    ''' <summary>
    ''' 画面が開いたダイアログに利用者として答える：メッセージは閉じ、ファイルの選択には _Files のファイルを選び、
    ''' そのほかの子画面には _Dialogs の手順を行う。
    ''' </summary>
    Private Sub AnswerDialogs()
        ' The open forms are copied with ToList first, because closing a form inside the loop
        ' changes Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Only visible modal forms are answered. The screen under test is shown with Show, so
            ' it is not modal and is left alone.
            If _Answered.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            ' Message forms are matched by type name and closed, but they are not added to
            ' _Answered. A message form still open on a later tick is simply closed again.
            If f.GetType().Name = "MessageBoxForm" Then
                f.Close()
            ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                _Answered.Add(f)
                AnswerFileDialog(f, _Files)
            ElseIf _Dialogs.Count > 0 Then
                _Answered.Add(f)
                ' Queued actions go to modal forms in the order those forms appear, so each test
                ' must enqueue them in exactly that order. While _Dialogs is empty, an unmatched
                ' modal form stays open until an action is queued.
                Dim act As Action(Of Form) = _Dialogs.Dequeue()
                ' 手順は時計の処理の後に行う（手順の中で開く子画面にも答えられるよう）
                f.BeginInvoke(New Action(Sub() act(f)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disposing the timer stops it before the database is closed and the folder is deleted, so no
    ''' tick answers a dialog during cleanup.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        ' The connection is closed before the recursive delete, so the database file in _Dir is
        ' not still held open. The check skips this step while G_DB is Nothing.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' 3年1組の担任 T01（三学期制）と児童 2 人、1学期の単元 prmTangenCd（観点ごとの配点）のデータベースを作り、
    ''' ログインと同じく G_DB・G_SY・G_TC を置く。
    ''' </summary>
    Private Sub ログイン(ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmGengo As Integer, ByVal ParamArray prmKanten As Integer())
        ' The fixed database is built from fix.sql first, because the default viewpoints further
        ' down are read from its S_KANTEN table.
        Assert.True(clsDB.CreateDataBase(_FixFile))
        Dim fix As New clsDB
        fix.Connect(_FixFile, False)
        fix.Execute(DataSql("fix.sql"), False)
        fix.DisConnect(True)

        ' The main database is created from main.sql; the rows inserted below give it one teacher,
        ' one class, two children, one unit and its viewpoints.
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0)
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
        ' Each child's number (1 or 2) is used as both MeiboNo and SyusekiNo. T010001 is the child
        ' shown at ROW_Jido1 in the screen tests.
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, "T01C01", p(2), "", "1")
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C01", "T01C01", p(0), p(1), p(1))
        Next
        ' The unit is created in term 1 of grade 3 with Omomiritsu 100, and prmGengo is stored in
        ' its Gengo column.
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, ?, ?, ?, 0, 0, ?, 100, 0, 0, 0, 1)", _
                         prmSubjectCd, prmTangenCd, "かけ算", prmGengo)
        ' prmKanten は（観点コード, 配点）の組。無ければテストの設定で採用したのと同じく、教科書の単元の観点（S_KANTEN）を写す
        If prmKanten.Length = 0 Then
            ' Each S_KANTEN row comes back as a bar-joined "code|Haiten" string, with the code
            ' built as KantenCd * 1000 + RyoikiCd. Splitting and flattening these gives the same
            ' pair list a caller would pass. For example, KantenCd 11 with RyoikiCd 14 would
            ' become 11014, followed by its Haiten.
            prmKanten = Rows(_FixFile, "SELECT KantenCd * 1000 + RyoikiCd, Haiten FROM S_KANTEN WHERE TangenCd = ? ORDER BY Nyujun", prmTangenCd) _
                .SelectMany(Function(r) r.Split("|"c)).Select(Function(v) CInt(v)).ToArray()
        End If
        ' The array is read two elements at a time. Element i goes through GetPKanten and
        ' GetCKanten to fill KantenCd and RyoikiCd, element i+1 is Haiten, and Nyujun is i \ 2 +
        ' 1. So (GetKanten(11,11), 50, GetKanten(12,12), 50) gives Nyujun 1 and 2, each with 50
        ' points.
        For i As Integer = 0 To prmKanten.Length - 1 Step 2
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('T01', 2024, 3, 1, ?, ?, 0, ?, ?, ?, ?, 0, 0, 0)", _
                             prmSubjectCd, prmTangenCd, i \ 2 + 1, ComShare.clsUtil.GetPKanten(prmKanten(i)), ComShare.clsUtil.GetCKanten(prmKanten(i)), prmKanten(i + 1))
        Next
        db.DisConnect(True)

        ' Sets G_SubjectCd to match the unit just created, replacing the constructor's 3 for tests
        ' that pass subject 1.
        ComShare.GL.clsGlobal.G_SubjectCd = prmSubjectCd
        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>
    ''' 単元別入力：2人の得点（1人は欠）を入れると合計とクラス平均が欠の児童を除いて出て、戻ると D_TOKUTEN に保存される
    ''' </summary>
    <Fact>
    Public Sub 単元別入力は欠の児童を除いて合計と平均を出し閉じると得点を保存する()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)

        ' The screen is shown non-modally so the test keeps control, and Using disposes it even
        ' when an assertion fails. Each DoEvents lets the form run its load and selection handling
        ' before the next step.
        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            ' Choosing the unit code through SelectedValue is what makes the screen load that
            ' unit's viewpoints and children.
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "0301"
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            Dim fp1 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            Dim fp2 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread2")
            Assert.Equal("小野 さくら", fp1.ActiveSheet.Cells(ROW_Jido1, 1).Text)
            ' 50 + 50 allocation points give 100 in the allocation row's total column.
            Assert.Equal("100", fp1.ActiveSheet.Cells(1, COL_Goukei).Text)

            Input(fp1, ROW_Jido1, COL_Kanten1, "40")
            Input(fp1, ROW_Jido1, COL_Kanten1 + 1, "35")
            ' 欠 is entered only in the second child's first viewpoint. The assertions below expect
            ' it to spread to that child's other viewpoint and to the total.
            Input(fp1, ROW_Jido1 + 1, COL_Kanten1, "欠")

            Assert.Equal("75", fp1.ActiveSheet.Cells(ROW_Jido1, COL_Goukei).Text)
            Assert.Equal("欠", fp1.ActiveSheet.Cells(ROW_Jido1 + 1, COL_Kanten1 + 1).Text)
            Assert.Equal("欠", fp1.ActiveSheet.Cells(ROW_Jido1 + 1, COL_Goukei).Text)
            ' The class average is the last row of FpSpread2. Only the first child counts, so the
            ' averages equal that child's 40 and 75.
            Dim avg As Integer = fp2.ActiveSheet.RowCount - 1
            Assert.Equal("40", fp2.ActiveSheet.Cells(avg, COL_Kanten1).Text)
            Assert.Equal("75", fp2.ActiveSheet.Cells(avg, COL_Goukei).Text)

            ' Closing is what saves the scores. The screen must be hidden afterwards, and the
            ' stored rows are checked only after Using has disposed it.
            ClickButton(frm, "btnClose")
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Assert.False(frm.Visible)
        End Using

        ' An absent child is stored with Tokuten -1 and Ketsu 1 for each viewpoint. Sorting by
        ' JidoId then Nyujun puts viewpoint 11 before 12.
        Assert.Equal({"T010001|11|40|0", "T010001|12|35|0", "T010002|11|-1|1", "T010002|12|-1|1"},
                     Rows(_DBFile, "SELECT JidoId, KantenCd, Tokuten, Ketsu FROM D_TOKUTEN WHERE TangenCd = ? ORDER BY JidoId, Nyujun", "0301").ToArray())
    End Sub

    ''' <summary>
    ''' 単元別入力の元に戻す・やり直し：2 つの得点を入れて 2 回戻し 2 回やり直すと、得点と合計が戻り、閉じると保存される
    ''' （ボタンを押すとグリッドの編集が終わるが、値の変わらない記録はやり直しの履歴を消さない）
    ''' </summary>
    <Fact>
    Public Sub 単元別入力は元に戻した得点をやり直しで戻す()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)

        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "0301"
            Application.DoEvents()
            Dim fp1 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Rereads the first child's two scores and total on each call, so one lambda can check
            ' the grid after every step.
            Dim 得点 As Func(Of String()) = Function() {fp1.ActiveSheet.Cells(ROW_Jido1, COL_Kanten1).Text, fp1.ActiveSheet.Cells(ROW_Jido1, COL_Kanten1 + 1).Text,
                                                       fp1.ActiveSheet.Cells(ROW_Jido1, COL_Goukei).Text}
            fp1.Focus()
            ' Typing starts at the first child's first viewpoint. Tab after each two-digit entry
            ' commits it, and the second entry lands in the next viewpoint column, giving two
            ' separate undo records.
            fp1.CustomSetActiveCell(ROW_Jido1, COL_Kanten1, True)
            キー(fp1, Keys.D4, "4"c) : キー(fp1, Keys.D0, "0"c) : キー(fp1, Keys.Tab)
            キー(fp1, Keys.D3, "3"c) : キー(fp1, Keys.D5, "5"c) : キー(fp1, Keys.Tab)
            Assert.Equal({"40", "35", "75"}, 得点())

            ClickButton(frm, "btnUndo")
            ClickButton(frm, "btnUndo")
            ' Two undos remove both entries, which also leaves the total blank.
            Assert.Equal({"", "", ""}, 得点())
            ClickButton(frm, "btnRedo")
            ClickButton(frm, "btnRedo")
            Assert.Equal({"40", "35", "75"}, 得点())
            ' Undo stays enabled after everything has been redone.
            Assert.True(Find(Of Control)(frm, "btnUndo").Enabled)

            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' Tokuten >= 0 leaves out any rows with a negative score, so only the two entered values
        ' are compared.
        Assert.Equal({"T010001|40", "T010001|35"}, Rows(_DBFile, "SELECT JidoId, Tokuten FROM D_TOKUTEN WHERE TangenCd = ? AND Tokuten >= 0 ORDER BY JidoId, Nyujun", "0301").ToArray())
    End Sub

    ''' <summary>
    ''' テンキーの「全員満点」：チェックした観点の列が全員配点になり、閉じると保存される
    ''' </summary>
    <Fact>
    Public Sub テンキーの全員満点で全員が配点になり保存される()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 40)

        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "0301"
            Application.DoEvents()
            ' Single fails unless exactly one ten-key form is open after the click.
            ClickButton(frm, "btnTenkey")
            Dim tenkey As Form = Application.OpenForms.OfType(Of ComDialog.ComTenkey)().Single()
            ClickButton(tenkey, "btnAllMax")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            Dim fp1 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' The second child's row: allocations of 50 and 40 are filled in, giving a total of
            ' 90.
            Assert.Equal({"50", "40", "90"}, {fp1.ActiveSheet.Cells(ROW_Jido1 + 1, COL_Kanten1).Text, fp1.ActiveSheet.Cells(ROW_Jido1 + 1, COL_Kanten1 + 1).Text,
                                            fp1.ActiveSheet.Cells(ROW_Jido1 + 1, COL_Goukei).Text})
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' After closing, both children are stored with the full allocation for each viewpoint.
        Assert.Equal({"T010001|50", "T010001|40", "T010002|50", "T010002|40"},
                     Rows(_DBFile, "SELECT JidoId, Tokuten FROM D_TOKUTEN WHERE TangenCd = ? ORDER BY JidoId, Nyujun", "0301").ToArray())
    End Sub

    ''' <summary>
    ''' 単元別入力の印刷：プレビューの帳票（R_Tokuten）に単元・観点・児童の得点と合計・クラス平均が出る
    ''' </summary>
    <Fact>
    Public Sub 単元別入力の印刷は児童の得点と合計とクラス平均を帳票に出す()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        得点を登録()
        Dim texts As New List(Of String)
        ' AnswerDialogs only runs actions on modal forms, so the viewer is modal and btnPrint
        ' returns only after this action closes it. As a result, texts is filled before the
        ' assertions run.
        _Dialogs.Enqueue(Sub(f)
                             Dim rpt As GrapeCity.ActiveReports.SectionReport = CType(f, ComReport.ComViewer).Report
                             ' Text items are gathered page by page in order, so the assertions
                             ' can locate each block by searching for a known label.
                             For Each page As GrapeCity.ActiveReports.Document.Section.Page In rpt.Document.Pages
                                 texts.AddRange(page.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)().Select(Function(t) t.Text))
                             Next
                             f.Close()
                         End Sub)

        単元のボタンを押す("0301", "btnPrint")

        ' 100 is the sum of the two 50-point allocations.
        Assert.Contains("単元名：かけ算（100点）", texts)
        Assert.Equal({"知識・技能", "50", "思考・判断・表現", "50"}, texts.SkipWhile(Function(t) t <> "児童名").Skip(1).Take(4).ToArray())
        ' Empty text items between cells are dropped before taking four values. The absent child's
        ' row shows 欠 for both viewpoints and the total.
        Assert.Equal({"小野 さくら", "40", "35", "75"}, texts.SkipWhile(Function(t) t <> "小野 さくら").Where(Function(t) t <> String.Empty).Take(4).ToArray())
        Assert.Equal({"佐藤 はると", "欠", "欠", "欠"}, texts.SkipWhile(Function(t) t <> "佐藤 はると").Where(Function(t) t <> String.Empty).Take(4).ToArray())
        ' The average row counts only the first child.
        Assert.Equal({"平均", "40", "35", "75"}, texts.SkipWhile(Function(t) t <> "平均").Take(4).ToArray())
    End Sub

    ''' <summary>
    ''' 単元別入力の Excel 出力：テスト得点表のブックに観点名・配点、児童の得点と合計、クラス平均が入る
    ''' </summary>
    <Fact>
    Public Sub 単元別入力のExcel出力は児童の得点と合計とクラス平均をブックに書く()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        得点を登録()
        Dim file As String = Path.Combine(_Dir, "得点表.xlsx")
        ' The file dialog opened by btnExcel is answered with this path, and the workbook is read
        ' back after the screen has closed.
        _Files.Enqueue(file)

        単元のボタンを押す("0301", "btnExcel")

        ' 6 行目に配点、7 行目から児童、児童の次の行にクラス平均（3 列目が児童名、4 列目から観点 5 列、9 列目が合計）
        Dim cols As Integer() = {3, 4, 5, 9}
        ' Appending "" turns a Nothing result from CellText into an empty string, so blank cells
        ' compare equal to "". Rows 7 and 8 have a value in every checked column and need no
        ' append.
        Assert.Equal({"", "50", "50", "100"}, cols.Select(Function(c) CellText(file, 6, c) & "").ToArray())
        Assert.Equal({"小野 さくら", "40", "35", "75"}, cols.Select(Function(c) CellText(file, 7, c)).ToArray())
        Assert.Equal({"佐藤 はると", "欠", "欠", "欠"}, cols.Select(Function(c) CellText(file, 8, c)).ToArray())
        Assert.Equal({"", "40", "35", "75"}, cols.Select(Function(c) CellText(file, 9, c) & "").ToArray())
    End Sub

    ''' <summary>
    ''' 集計表入力（単元別）：得点と欠を入れると単元の合計・到達率とクラス平均が出て、戻ると D_TOKUTEN に保存される
    ''' </summary>
    <Fact>
    Public Sub 集計表入力は単元の合計と平均を出し閉じると得点を保存する()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)

        ' No unit is chosen here. The class has only one unit for this term, and it already
        ' appears in the header, as the first assertion shows.
        Using frm As New PRJ_TokutenS.F_TokutenS()
            frm.Show()
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            ' 見出し 5 行・2 列の後に、観点 2 列と合計・到達率・評価
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Row 0 carries the unit name and row 2 the column headings, starting at column 2.
            Assert.Equal({"かけ算", "知識・技能", "思考・判断・表現", "合計", "到達率", "評価"},
                         {fp.ActiveSheet.Cells(0, 2).Text, fp.ActiveSheet.Cells(2, 2).Text, fp.ActiveSheet.Cells(2, 3).Text,
                          fp.ActiveSheet.Cells(2, 4).Text, fp.ActiveSheet.Cells(2, 5).Text, fp.ActiveSheet.Cells(2, 6).Text})

            ' Row 5 is the first child and row 6 the second.
            Input(fp, 5, 2, "40")
            Input(fp, 5, 3, "35")
            Input(fp, 6, 2, "欠")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            ' Total 75, and attainment 75, which is 75 of the 100 allocation points as a
            ' percentage.
            Assert.Equal({"75", "75"}, {fp.ActiveSheet.Cells(5, 4).Text, fp.ActiveSheet.Cells(5, 5).Text})
            Assert.Equal({"欠", "欠", "欠"}, {fp.ActiveSheet.Cells(6, 3).Text, fp.ActiveSheet.Cells(6, 4).Text, fp.ActiveSheet.Cells(6, 5).Text})
            ' Row 4 holds the class averages, which count only the first child.
            Assert.Equal({"40", "35", "75"}, {fp.ActiveSheet.Cells(4, 2).Text, fp.ActiveSheet.Cells(4, 3).Text, fp.ActiveSheet.Cells(4, 4).Text})

            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' The stored rows match those from the unit screen test, so both screens record 欠 with
        ' Tokuten -1 and Ketsu 1.
        Assert.Equal({"T010001|11|40|0", "T010001|12|35|0", "T010002|11|-1|1", "T010002|12|-1|1"},
                     Rows(_DBFile, "SELECT JidoId, KantenCd, Tokuten, Ketsu FROM D_TOKUTEN WHERE TangenCd = ? ORDER BY JidoId, Nyujun", "0301").ToArray())
    End Sub

    ''' <summary>
    ''' CLIP採点の読込：教科書の単元「きつつきの商売」の小設問（シメ 3010201 の 1～6 問）の得点が入った CSV（tests/clip.csv）を
    ''' 読むと、小設問の得点（D_TOKUTEN_SYO）と、観点ごとの和（D_TOKUTEN、直接入力と小設問の両方。知識・技能は漢字と言葉の和）が
    ''' 保存される
    ''' </summary>
    <Fact>
    Public Sub CLIP採点のCSVを読むと小設問と観点ごとの和を保存する()
        ログイン(1, "3010201", 0)

        ' clip.csv is taken from the test output directory and queued as the answer to the file
        ' dialog that btnReadClicp opens.
        _Files.Enqueue(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "clip.csv"))
        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "3010201"
            Application.DoEvents()
            ClickButton(frm, "btnReadClicp")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            ' 読んだ得点が表に出る（知識・技能 20+25、思考・判断・表現 35）
            Dim fp1 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' The first viewpoint shows 20 + 25 = 45, and the total is 45 + 35 = 80.
            Assert.Equal({"45", "35", "80"}, {fp1.ActiveSheet.Cells(ROW_Jido1, COL_Kanten1).Text, fp1.ActiveSheet.Cells(ROW_Jido1, COL_Kanten1 + 1).Text,
                                            fp1.ActiveSheet.Cells(ROW_Jido1, COL_Goukei).Text})
        End Using

        ' RenNo 1 and 2 give 15 + 5 = 20, and RenNo 3 and 4 give 15 + 10 = 25, matching the
        ' RyoikiCd 14 and 15 rows below. RenNo 5 and 6 give 25 + 10 = 35 for KantenCd 12.
        Assert.Equal({"1|15|○", "2|5|△", "3|15|○", "4|10|○", "5|25|○", "6|10|△"},
                     Rows(_DBFile, "SELECT RenNo, Tokuten, Hyoka FROM D_TOKUTEN_SYO WHERE JidoId = ? ORDER BY RenNo", "T010001").ToArray())
        ' Syosetsu 0 and Syosetsu 1 hold the same four values. KantenCd 11 with RyoikiCd 11 is the
        ' sum of the two split rows, 20 + 25 = 45.
        Assert.Equal({"0|11|11|45", "0|11|14|20", "0|11|15|25", "0|12|12|35", "1|11|11|45", "1|11|14|20", "1|11|15|25", "1|12|12|35"},
                     Rows(_DBFile, "SELECT Syosetsu, KantenCd, RyoikiCd, Tokuten FROM D_TOKUTEN WHERE JidoId = ? ORDER BY Syosetsu, KantenCd, RyoikiCd", "T010001").ToArray())
    End Sub

    ''' <summary>
    ''' CLIP採点の読込：空の CSV を選ぶと、エラーにならず（形式が違うと知らせて）何も保存しない
    ''' </summary>
    <Fact>
    Public Sub CLIP採点の空のCSVはエラーにせず何も保存しない()
        ログイン(1, "3010201", 0)
        Dim file As String = Path.Combine(_Dir, "empty.csv")
        ' An empty CSV is written into _Dir so the read has nothing to parse.
        IO.File.WriteAllText(file, String.Empty)

        _Files.Enqueue(file)
        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "3010201"
            Application.DoEvents()
            ' The format message for the empty file is closed by AnswerDialogs, so the click
            ' returns, and the log must still be empty.
            ClickButton(frm, "btnReadClicp")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' The query has no filter, so any row at all in D_TOKUTEN_SYO fails the test.
        Assert.Empty(Rows(_DBFile, "SELECT Tokuten FROM D_TOKUTEN_SYO"))
    End Sub

    ''' <summary>
    ''' 小設問入力：教科書の単元「きつつきの商売」で開くと、見出しの下に小設問（観点・大設問・中設問・小設問・配点）が並ぶ
    ''' </summary>
    <Fact>
    Public Sub 小設問入力は教科書の単元の小設問を並べる()
        ログイン(1, "3010201", 0)
        Dim lines As New List(Of String)
        _Dialogs.Enqueue(Sub(f)
                             ' The sub-question dialog is modal. Its grid is read from row 1,
                             ' skipping the heading row, and five columns are joined with bars
                             ' before the dialog is closed, so btnSyosetsu returns only after
                             ' lines is filled.
                             Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(f, "FpSpread1").ActiveSheet
                             For r As Integer = 1 To sheet.RowCount - 1
                                 lines.Add(String.Join("|", Enumerable.Range(0, 5).Select(Function(c) sheet.Cells(r, c).Text)))
                             Next
                             f.Close()
                         End Sub)

        単元のボタンを押す("3010201", "btnSyosetsu")

        ' The third column is blank in every expected row.
        Assert.Equal({"漢字|1||(1)|15", "漢字|1||(2)|10", "言葉|2||(1)|15", "言葉|2||(2)|10", "思考・判断・表現|3||(1)|25", "思考・判断・表現|3||(2)|25"},
                     lines.ToArray())
    End Sub

    ''' <summary>単元別入力で単元を選んでボタンを押し、画面を閉じる（エラーのログは出ない）</summary>
    Private Sub 単元のボタンを押す(ByVal prmTangenCd As String, ByVal prmButton As String)
        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = prmTangenCd
            Application.DoEvents()
            ' Any dialog the button opens is answered by the timer before the click returns, so
            ' the log check below sees everything the action did.
            ClickButton(frm, prmButton)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>1人目 40・35、2人目 欠 の得点（単元 0301）</summary>
    Private Sub 得点を登録()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Rows are written with Syosetsu 0 and SubjectCd 3 to match the unit built with subject 3.
        ' Absence uses the same -1 and Ketsu 1 encoding the screens save.
        Dim sql As String = "INSERT INTO D_TOKUTEN (JidoId, Nendo, TangenCd, Syosetsu, Nyujun, KantenCd, RyoikiCd, SubjectCd, Tokuten, Ketsu) VALUES (?, 2024, '0301', 0, ?, ?, ?, 3, ?, ?)"
        db.ExecuteParams(sql, "T010001", 1, 11, 11, 40, 0)
        db.ExecuteParams(sql, "T010001", 2, 12, 12, 35, 0)
        db.ExecuteParams(sql, "T010002", 1, 11, 11, -1, 1)
        db.ExecuteParams(sql, "T010002", 2, 12, 12, -1, 1)
        db.DisConnect(True)
    End Sub

    ''' <summary>
    ''' 集計表入力の「Excel持出・読込」で、持出（rdbWrite）か読込（rdbRead）を選んで OK を押す。
    ''' ファイルの選択には prmFile を選ぶ。読込でエラーがあればエラー一覧の行（シート・セル・内容）を返す。
    ''' </summary>
    Private Function Excel持出読込(ByVal prmRead As Boolean, ByVal prmFile As String) As List(Of String)
        ' For export this list stays empty, since only the read path queues the error-list action.
        Dim errors As New List(Of String)
        _Files.Enqueue(prmFile)
        ' The first modal form after btnExcelRW gets this action. It checks the radio button for
        ' the chosen mode and presses OK.
        _Dialogs.Enqueue(Sub(f)
                             Find(Of RadioButton)(f, If(prmRead, "rdbRead", "rdbWrite")).Checked = True
                             ClickButton(f, "btnOK")
                         End Sub)
        ' When reading, two more modal forms follow in this order, so their actions are queued
        ' after the mode choice. Queuing them in another order would hand each form the wrong
        ' action.
        If prmRead Then
            ' シートの選択（全シート）とエラー一覧
            _Dialogs.Enqueue(Sub(f) ClickButton(f, "btnOK"))
            _Dialogs.Enqueue(Sub(f)
                                 ' Error rows are read from row 1 onward, skipping the heading, as
                                 ' sheet|cell|message.
                                 Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(f, "sprError").ActiveSheet
                                 For r As Integer = 1 To sheet.RowCount - 1
                                     errors.Add(sheet.Cells(r, 0).Text & "|" & sheet.Cells(r, 1).Text & "|" & sheet.Cells(r, 2).Text)
                                 Next
                                 f.Close()
                             End Sub)
        End If

        Using frm As New PRJ_TokutenS.F_TokutenS()
            frm.Show()
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The whole export or import runs inside this click, with each modal form answered by
            ' the timer. The log is checked only after the click returns.
            ClickButton(frm, "btnExcelRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ClickButton(frm, "btnClose")
        End Using
        Return errors
    End Function

    ''' <summary>Excel のセルの値（シート 0）</summary>
    Private Shared Function CellText(ByVal prmFile As String, ByVal prmRow As Integer, ByVal prmCol As Integer) As String
        Dim xls As New ComControl.ComExcelEx
        xls.OpenBook(prmFile, String.Empty)
        Try
            ' Row and column are counted from 1: row 12, column 4 is cell D12, as the error-list
            ' test shows.
            Return CStr(xls.CellEx(prmRow, prmCol))
        Finally
            ' Finally closes the book without saving, even when the read throws, so the book is
            ' never left open.
            xls.CloseBook(False)
        End Try
    End Function

    ''' <summary>Excel のセルに書き込む（先生が持ち出したブックを直すのと同じ）</summary>
    Private Shared Sub SetCell(ByVal prmFile As String, ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object)
        Dim xls As New ComControl.ComExcelEx
        xls.OpenBook(prmFile, String.Empty)
        ' Each call opens the book, writes one value and passes True to CloseBook. The change is
        ' therefore in the file before Excel持出読込 reads it.
        xls.CellEx(prmRow, prmCol) = prmValue
        xls.CloseBook(True)
    End Sub

    ''' <summary>
    ''' Excel持出：単元別の得点入力集計表に、児童の行（12 行目から）の得点・欠と、観点の列の入力規則とシートの保護が入る
    ''' </summary>
    <Fact>
    Public Sub Excel持出は児童の得点と欠を単元の列に書き入力規則を付けて保護する()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        得点を登録()
        Dim file As String = Path.Combine(_Dir, "持出.xlsx")

        ' Runs the export only, answering the save dialog with file.
        Excel持出読込(False, file)

        Assert.True(IO.File.Exists(file))
        ' Row 12, columns 1 to 5: child id, number, name, then the two viewpoint scores.
        Assert.Equal({"T010001", "1", "小野 さくら", "40", "35"}, Enumerable.Range(1, 5).Select(Function(c) CellText(file, 12, c)).ToArray())
        ' The absent child's scores are exported as 欠.
        Assert.Equal({"T010002", "欠", "欠"}, {CellText(file, 13, 1), CellText(file, 13, 4), CellText(file, 13, 5)})
        Using book As New ClosedXML.Excel.XLWorkbook(file)
            ' The workbook is opened directly with ClosedXML to inspect protection and validation.
            ' Worksheet(1) is the first sheet, because ClosedXML counts from 1.
            Dim ws As ClosedXML.Excel.IXLWorksheet = book.Worksheet(1)
            Assert.True(ws.IsProtected)
            ' On the protected sheet, score cell D12 is unlocked so it stays editable, and it
            ' carries a data validation rule.
            Assert.False(ws.Cell(12, 4).Style.Protection.Locked)
            Assert.True(ws.Cell(12, 4).HasDataValidation)
        End Using
    End Sub

    ''' <summary>
    ''' Excel読込：持ち出したブックで直した得点が D_TOKUTEN に入る
    ''' </summary>
    <Fact>
    Public Sub Excel読込は直した得点を保存する()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        得点を登録()
        Dim file As String = Path.Combine(_Dir, "持出.xlsx")
        Excel持出読込(False, file)

        ' Edits as a teacher would make them: the first child's first score goes from 40 to 45,
        ' and the absent child gets 20 and 30.
        SetCell(file, 12, 4, 45)
        SetCell(file, 13, 4, 20)
        SetCell(file, 13, 5, 30)
        ' An empty error list means every cell was accepted.
        Assert.Empty(Excel持出読込(True, file))

        ' The second child's rows change from -1 with Ketsu 1 to real scores with Ketsu 0.
        Assert.Equal({"T010001|11|45|0", "T010001|12|35|0", "T010002|11|20|0", "T010002|12|30|0"},
                     Rows(_DBFile, "SELECT JidoId, KantenCd, Tokuten, Ketsu FROM D_TOKUTEN WHERE TangenCd = ? ORDER BY JidoId, Nyujun", "0301").ToArray())
    End Sub

    ''' <summary>
    ''' Excel読込：配点を超える得点や数でない値はエラー一覧（シート・セル・内容）に出て、得点は変わらない
    ''' </summary>
    <Fact>
    Public Sub Excel読込は配点を超える得点をエラー一覧に出して保存しない()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        得点を登録()
        Dim file As String = Path.Combine(_Dir, "持出.xlsx")
        Excel持出読込(False, file)

        ' 51 is one more than the 50-point allocation, and "x" is not a number.
        SetCell(file, 12, 4, 51)
        SetCell(file, 12, 5, "x")
        Dim errors As List(Of String) = Excel持出読込(True, file)

        ' Each error gives the sheet, the A1 reference of the cell (row 12, column 4 is D12;
        ' column 5 is E12) and the message.
        Assert.Equal({"算数|D12|０以上配点以下の整数を入力してください。", "算数|E12|０以上配点以下の整数を入力してください。"}, errors.ToArray())
        ' The first child's stored scores remain 40 and 35.
        Assert.Equal({"T010001|11|40|0", "T010001|12|35|0"},
                     Rows(_DBFile, "SELECT JidoId, KantenCd, Tokuten, Ketsu FROM D_TOKUTEN WHERE JidoId = ? ORDER BY Nyujun", "T010001").ToArray())
    End Sub

    ''' <summary>
    ''' Excel読込：持ち出したものでないブック（A1 がカンマ区切りのただの文）を選ぶと、止まらずに読まずに戻る
    ''' </summary>
    <Fact>
    Public Sub Excel読込は持ち出したものでないブックを読まずに戻る()
        ログイン(3, "0301", 0, ComShare.clsUtil.GetKanten(11, 11), 50, ComShare.clsUtil.GetKanten(12, 12), 50)
        Dim file As String = Path.Combine(_Dir, "メモ.xlsx")
        ' Creates a workbook that did not come from export, with comma-separated plain text in A1.
        SetCell(file, 1, 1, "メモ,あした")
        _Files.Enqueue(file)
        Dim failure As String = String.Empty
        ' This action runs from the message loop, not from the test method. Any exception is
        ' therefore caught and stored in failure, to be asserted after the screen closes.
        _Dialogs.Enqueue(Sub(f)
                             Try
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ClickButton(f, "btnOK")
                             Catch ex As Exception
                                 failure = ex.ToString()
                             Finally
                                 ' 読まなければ選択の画面は開いたままなので閉じる
                                 f.Close()
                             End Try
                         End Sub)

        Using frm As New PRJ_TokutenS.F_TokutenS()
            frm.Show()
            Application.DoEvents()
            ClickButton(frm, "btnExcelRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ClickButton(frm, "btnClose")
        End Using
        ' failure holds the full exception text, which becomes the assertion message when it is
        ' not empty.
        Assert.True(failure = String.Empty, failure)
    End Sub

    ''' <summary>
    ''' 国語の教科書の単元で「漢字と言葉に分けて入力する」をチェックすると、チェックは残り、知識・技能の列の代わりに漢字と言葉の
    ''' 列が出る。漢字と言葉の得点を入れて閉じると、知識・技能の得点として和が保存される
    ''' </summary>
    <Fact>
    Public Sub 漢字と言葉に分けた国語の単元は閉じると知識技能に和を保存する()
        ログイン(1, "3010201", 0)

        Using frm As New PRJ_Tokuten.F_Tokuten()
            frm.Show()
            Application.DoEvents()
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = "3010201"
            Application.DoEvents()
            Dim fp1 As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Before the check box is set, row 0 shows one column per viewpoint.
            Assert.Equal({"知識・技能", "思考・判断・表現"}, Enumerable.Range(COL_Kanten1, 2).Select(Function(c) fp1.ActiveSheet.Cells(0, c).Text).ToArray())

            Dim chk As ComControl.ComCheckBox = Find(Of ComControl.ComCheckBox)(frm, "chkGengo")
            ' DoEvents lets the screen rebuild its columns for the new check state before the
            ' headings are read.
            chk.Checked = True
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Assert.True(chk.Checked)

            ' 漢字・言葉・思判表の列（知識・技能の列は出ない）
            Assert.Equal({"漢字", "言葉", "思考・判断・表現"}, Enumerable.Range(COL_Kanten1, 3).Select(Function(c) fp1.ActiveSheet.Cells(0, c).Text).ToArray())

            ' 漢字 20 and 言葉 15, with 思考・判断・表現 40, give a total of 75.
            Input(fp1, ROW_Jido1, COL_Kanten1, "20")
            Input(fp1, ROW_Jido1, COL_Kanten1 + 1, "15")
            Input(fp1, ROW_Jido1, COL_Kanten1 + 2, "40")
            Assert.Equal("75", fp1.ActiveSheet.Cells(ROW_Jido1, COL_Goukei).Text)

            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' KantenCd 11 with RyoikiCd 11 holds 20 + 15 = 35, next to the split rows: RyoikiCd 14
        ' with 20 and RyoikiCd 15 with 15. KantenCd 12 keeps 40.
        Assert.Equal({"11|11|35", "11|14|20", "11|15|15", "12|12|40"},
                     Rows(_DBFile, "SELECT KantenCd, RyoikiCd, Tokuten FROM D_TOKUTEN WHERE JidoId = ? ORDER BY KantenCd, RyoikiCd", "T010001").ToArray())
    End Sub

End Class
