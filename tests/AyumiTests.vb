Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 通知表の作成（PRJ_Ayumi.F_AyumiSeikatsu）と通知表の印刷・Excel（PRJ_TsutiSakusei）を、出荷する SQL から作った
''' 年度データベースの担任・学級で、画面のコードを通して確かめる。
''' </summary>
Public Class AyumiTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, made unique by a fresh GUID, so repeated
    ''' or parallel runs never share database files; Dispose deletes the folder and everything in
    ''' it.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "AyumiTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The year database and the fix database are both created inside the temporary folder, and the
    ''' constructor points the path globals at these copies so the forms read and write only here.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI message loop. It only fires while the test is
    ''' pumping messages, through Application.DoEvents or a modal dialog's own loop, and that is
    ''' when stray message boxes get closed.
    ''' </summary>
    Private ReadOnly _Watch As New Timer

    ''' <summary>
    ''' The login state lives in shared static globals. They are set here for class T01C001, grade
    ''' 3, term 1, so every form opened by a test starts on that class and term.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C001"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ' Messages are switched off for the run and switched back on in Dispose, because the
        ' globals outlive this test instance and would otherwise leak into the next test.
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ' G_Waiting gets a plain, never-shown Form so code that uses it has a real object to work
        ' with.
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' The original database path and the database path both point at the same temporary file,
        ' so nothing the forms open can reach a real installation.
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ' Excel templates are taken from the Excel folder next to the test binaries, not from the
        ' temporary folder.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ' The timer polls every 200 ms for message boxes opened by the forms and closes them, so a
        ' modal box cannot block a test forever.
        _Watch.Interval = 200
        AddHandler _Watch.Tick, Sub() CloseMessageBoxes()
        _Watch.Start()
    End Sub

    ''' <summary>
    ''' Teardown order matters. The timer is disposed first so no Tick can close forms during
    ''' cleanup, and the global connection is closed before the folder is deleted, since Windows
    ''' will not delete a file that is still open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        ' The null check keeps Dispose from throwing when no global connection was ever created.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    Private Shared Sub CloseMessageBoxes()
        ' OpenForms is copied with ToList first, because closing a form removes it from that
        ' collection and would break a live enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Message boxes are recognised only by the short type name of their form.
            If f.GetType().Name = "MessageBoxForm" Then f.Close()
        Next
    End Sub

    ''' <summary>3年1組の担任 T01（三学期制）と児童 2 人のデータベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く。</summary>
    Private Sub ログイン()
        ' The fix database is created and filled from fix.sql before the main database. Asserting
        ' the Boolean result stops the test at once if the file cannot be created.
        Assert.True(clsDB.CreateDataBase(_FixFile))
        Dim fix As New clsDB
        fix.Connect(_FixFile, False)
        fix.Execute(DataSql("fix.sql"), False)
        fix.DisConnect(True)

        ' The main database gets the schema and data from main.sql; the teacher, class and pupils
        ' for this test are then added with parameterised inserts.
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0)
        ' The class id inserted here equals the G_ClassId set in the constructor, so the forms
        ' open on this class without any selection step.
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C001", "T01", 1)
        ' Each entry is pupil id, roster number, name. The number is stored as both MeiboNo and
        ' SyusekiNo, and the printed headings later expect 1番 and 2番 from it.
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, "T01C001", p(2), "", "1")
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C001", "T01C001", p(0), p(1), p(1))
        Next
        ' The local connection is closed before the teacher data is loaded through the global
        ' objects, so only one connection has the file open at that point.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>
    ''' 3年算数の1学期の単元 0301（知識・技能、思考・判断・表現：配点 50、A 40 点以上・B 25 点以上）と児童 1 の得点
    ''' </summary>
    Private Sub 単元テストの得点(ByVal prmTokuten1 As Integer, ByVal prmTokuten2 As Integer)
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 3, '0301', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 1)")
        ' Each entry is Nyujun, KantenCd, RyoikiCd and the score for pupil T010001. KantenCd 11
        ' and 12 are the two viewpoints the paste test looks up by name.
        For Each k As Object() In {New Object() {1, 11, 11, prmTokuten1}, New Object() {2, 12, 12, prmTokuten2}}
            ' Both viewpoints get a maximum of 50 with thresholds A at 40 and B at 25. A score of
            ' 45 therefore maps to A, and 30 (at least 25 but below 40) maps to B.
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('T01', 2024, 3, 1, 3, '0301', 0, ?, ?, ?, 50, 40, 25, 0)", k(0), k(1), k(2))
            ' Scores are inserted for the first pupil only, so the second pupil has nothing to
            ' paste and their evaluation must stay empty.
            db.ExecuteParams("INSERT INTO D_TOKUTEN (JidoId, Nendo, TangenCd, Syosetsu, Nyujun, KantenCd, RyoikiCd, SubjectCd, Tokuten, Ketsu) VALUES ('T010001', 2024, '0301', 0, ?, ?, ?, 3, ?, 0)", k(0), k(1), k(2), k(3))
        Next
        db.DisConnect(True)
    End Sub

    ''' <summary>開いた子画面を見つけて prmAction を行う（子画面はモーダルで開く）</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal prmAction As Action(Of T))
        ' The dialog is modal, so the click that opens it blocks until it closes. The action
        ' therefore has to be queued on a timer before the click; the modal loop pumps messages,
        ' which lets the timer find the dialog.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim dlg As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                ' A form can sit in OpenForms before it is shown. Waiting until it
                                ' is Visible means its Load handling has already run when the
                                ' action touches its controls.
                                If dlg Is Nothing OrElse Not dlg.Visible Then Exit Sub
                                ' The timer is stopped and disposed before the action runs, so a
                                ' later Tick cannot run the action a second time while the action
                                ' itself pumps messages or opens nested dialogs.
                                tm.Stop()
                                tm.Dispose()
                                prmAction(dlg)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>通知表の作成の「評定の設定」を開いて prmAction を行い、OK で閉じる</summary>
    Private Shared Sub 評定の設定で(ByVal prmAction As Action(Of PRJ_Ayumi.F_AyumiHyotei))
        ' A fresh main form is created for each call, so the settings dialog always reads what is
        ' currently stored.
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            ' DoEvents lets pending messages from Show run, so the form is fully displayed before
            ' its button is clicked.
            Application.DoEvents()
            ' The dialog action ends by pressing OK, and that is what lets the blocking click on
            ' btnFncHyotei return.
            OnDialog(Of PRJ_Ayumi.F_AyumiHyotei)(Sub(dlg)
                                                   prmAction(dlg)
                                                   Click(Find(Of Control)(dlg, "btnOK"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnFncHyotei"))
            ' The error log's text is passed as the assertion message, so a failure shows whatever
            ' the forms logged.
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>次に開く保存先を選ぶ画面（SaveFileDialog）に prmFile を入れて保存を押す</summary>
    Private Shared Sub SaveAs(ByVal prmFile As String)
        ' This polls at 300 ms for a visible save dialog, identified by the full name of its form
        ' type, and hands it to SaveFileAs together with the target path.
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                Dim save As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm")
                                If save Is Nothing Then Exit Sub
                                ' Disposing the timer also stops it, so the file is entered only
                                ' once.
                                tm.Dispose()
                                SaveFileAs(save, prmFile)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' 通知表の作成の prmTab のタブで prmButton を押し、開いた画面（T）で prmRadio を選んで OK、保存先は prmFile
    ''' </summary>
    Private Shared Sub TabDialogOK(Of T As Form)(ByVal prmTab As String, ByVal prmButton As String, ByVal prmRadio As String, ByVal prmFile As String)
        ' The tab is selected before the button is clicked because the button belongs to that tab
        ' page and acts on what that page shows.
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, prmTab)
            Application.DoEvents()
            ' SaveAs is armed from inside the option dialog's action. The save-dialog poll
            ' therefore starts only once the option dialog is up, ready for the save dialog that
            ' follows its OK.
            OnDialog(Of T)(Sub(dlg)
                               SaveAs(prmFile)
                               Find(Of RadioButton)(dlg, prmRadio).Checked = True
                               Click(Find(Of Control)(dlg, "btnOK"))
                           End Sub)
            ' The click blocks until the option dialog, and any save dialog it leads to, have
            ' closed. Only then is the error log checked.
            Click(Find(Of Control)(frm, prmButton))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>学習のようすの教科・観点の行</summary>
    Private Shared Function GakRow(ByVal prmSpread As ComSpread.ComSpread, ByVal prmSubjectNm As String, ByVal prmKantenNm As String) As Integer
        ' Rows are read in steps of two starting at 1, because each subject and viewpoint pair
        ' starts on an odd row. Column 1 holds the subject and column 2 the viewpoint; for
        ' example, the first Japanese viewpoint is found at row 1.
        For r As Integer = 1 To prmSpread.ActiveSheet.RowCount - 1 Step 2
            If prmSpread.ActiveSheet.Cells(r, 1).Text = prmSubjectNm AndAlso prmSpread.ActiveSheet.Cells(r, 2).Text = prmKantenNm Then Return r
        Next
        ' If no match is found the function returns -1, and the caller's cell access with that row
        ' then fails the test.
        Return -1
    End Function

    ''' <summary>児童一覧で児童を選ぶ</summary>
    Private Shared Sub SelectJido(ByVal prmForm As Form, ByVal prmJidoId As String)
        ' Setting SelectedValue to the pupil id switches the displayed pupil the way a list click
        ' would, and DoEvents lets the change handlers finish before cells are read.
        Find(Of ComControl.ComListJido)(prmForm, "lstJido").SelectedValue = prmJidoId
        Application.DoEvents()
    End Sub

    '学習のようす（FpSpreadGak）の評価の列と１つめの観点の行
    Private Const COL_GAK_Hyoka As Integer = 6
    ''' <summary>
    ''' The first viewpoint row equals the first odd row that GakRow scans.
    ''' </summary>
    Private Const ROW_GAK_Kanten1 As Integer = 1

    ''' <summary>
    ''' 通知表の作成：2人の児童の評価と総合所見を入れて閉じると保存され、開き直すと児童ごとに出る
    ''' </summary>
    <Fact>
    Public Sub 通知表の作成は児童ごとの評価と所見を保存して開き直すと出す()
        ログイン()
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The count of 11 pins down the full set of tab pages the form builds for this teacher
            ' and class.
            Assert.Equal(11, Find(Of TabControl)(frm, "TabControl1").TabPages.Count)

            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            ' Checking that row 1 is Japanese first confirms that the row constants point at a
            ' real viewpoint before anything is written there.
            Assert.Equal("国語", gak.ActiveSheet.Cells(ROW_GAK_Kanten1, 1).Text)
            gak.ActiveSheet.Cells(ROW_GAK_Kanten1, COL_GAK_Hyoka).Text = "A"
            Find(Of TextBox)(frm, "txtSyoken1").Text = "よくがんばりました。"

            ' Switching pupils must keep the first pupil's entries, which the database query
            ' checks later, and must show an empty cell for the second pupil.
            SelectJido(frm, "T010002")
            Assert.Equal("", gak.ActiveSheet.Cells(ROW_GAK_Kanten1, COL_GAK_Hyoka).Text)
            gak.ActiveSheet.Cells(ROW_GAK_Kanten1, COL_GAK_Hyoka).Text = "B"
            Find(Of TextBox)(frm, "txtSyoken1").Text = "進んで発表しました。"

            ' Closing the form is what saves. The database is checked only after the form has been
            ' disposed.
            Click(Find(Of Control)(frm, "btnClose"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' Rows returns each record's columns joined with "|". Subject code 1 with KantenCd 11 is
        ' the Japanese first-viewpoint evaluation entered for each pupil.
        Assert.Equal({"T010001|1|A", "T010002|1|B"}, Rows(_DBFile, "SELECT JidoId, SubjectCd, Hyoka FROM D_AYUMI_HYOKA WHERE Gaki = 1 AND KantenCd = 11 AND RyoikiCd = 0 ORDER BY JidoId").ToArray())
        Assert.Equal({"T010001|よくがんばりました。", "T010002|進んで発表しました。"}, Rows(_DBFile, "SELECT JidoId, Syoken FROM D_AYUMI_JIDO WHERE Gaki = 1 ORDER BY JidoId").ToArray())

        ' A new form instance reads everything back from the database and shows the first pupil
        ' before any selection is made.
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            Assert.Equal("A", gak.ActiveSheet.Cells(ROW_GAK_Kanten1, COL_GAK_Hyoka).Text)
            Assert.Equal("よくがんばりました。", Find(Of TextBox)(frm, "txtSyoken1").Text)
            SelectJido(frm, "T010002")
            Assert.Equal("B", gak.ActiveSheet.Cells(ROW_GAK_Kanten1, COL_GAK_Hyoka).Text)
            Assert.Equal("進んで発表しました。", Find(Of TextBox)(frm, "txtSyoken1").Text)
            Click(Find(Of Control)(frm, "btnClose"))
        End Using
    End Sub

    ''' <summary>
    ''' 通知表の印刷：入れた評価・所見が児童のページに出る。Excel 出力：児童のシートのセルに入る
    ''' </summary>
    <Fact>
    Public Sub 通知表の印刷とExcelは児童の評価と所見を出す()
        ログイン()
        ' The texts list collects one entry per printed page: that page's text items joined with
        ' "/".
        Dim texts As New List(Of String)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            gak.ActiveSheet.Cells(GakRow(gak, "国語", "知識・技能"), COL_GAK_Hyoka).Text = "A"
            Find(Of TextBox)(frm, "txtSyoken1").Text = "よくがんばりました。"

            ' The viewer is modal, so the action reads every page and then closes the viewer,
            ' which lets the click on btnPrint return.
            OnDialog(Of ComReport.ComViewer)(Sub(viewer)
                                                 For Each pg In viewer.Report.Document.Pages
                                                     texts.Add(String.Join("/", pg.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)().Select(Function(t) t.Text)))
                                                 Next
                                                 viewer.Close()
                                             End Sub)
            Click(Find(Of Control)(frm, "btnPrint"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Click(Find(Of Control)(frm, "btnClose"))
        End Using

        ' 児童ごとに改ページ（児童の見出しはその児童の最初のページの先頭）
        Assert.StartsWith("1学期　3年1組　1番　小野 さくら/", texts(0))
        ' The second pupil's heading must start a page that comes after at least one page of the
        ' first pupil; that is how the test proves each pupil gets separate pages.
        Dim p2 As Integer = texts.FindIndex(Function(t) t.StartsWith("1学期　3年1組　2番　佐藤 はると/"))
        Assert.True(p2 > 0)
        ' The pages are split at that index, so each assertion looks only at one pupil's pages.
        Dim jido1 As String = String.Join("/", texts.Take(p2))
        Dim jido2 As String = String.Join("/", texts.Skip(p2))
        Assert.Contains("学習のようす：国語/知識・技能/A", jido1)
        Assert.Contains("総合所見】/よくがんばりました。", jido1)
        ' The first pupil's comment must not appear on the second pupil's pages.
        Assert.DoesNotContain("よくがんばりました。", jido2)

        Dim strFile As String = Path.Combine(_Dir, "通知表.xlsx")
        ' The export is called directly on the CL object left in G_Manager after the form ran,
        ' with the pupils that GetPrintJido selects from it.
        Dim cl As ComClass.CL = PRJ_TsutiSakusei.mdlGlobals.G_Manager.P_CL
        PRJ_TsutiSakusei.TsutiPrint.OutputTsutiExcel(strFile, 3, 1, cl.D_CL_INFO, PRJ_TsutiSakusei.TsutiPrint.GetPrintJido(cl.D_CL_INFO, cl.L_JD_BASE))
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            ' Each sheet is named with the roster number, an underscore and the pupil name, one
            ' sheet per pupil in roster order.
            Assert.Equal("1_小野 さくら", ws.Name)
            ' Each used row is reduced to its first three cells joined with "/", so the label,
            ' heading and value can be checked together.
            Dim cells As List(Of String) = ws.RowsUsed().Select(Function(r) r.Cell(1).GetString() & "/" & r.Cell(2).GetString() & "/" & r.Cell(3).GetString()).ToList()
            Assert.Contains("学習のようす：国語/知識・技能/A", cells)
            Assert.Contains("総合所見/【総合所見】/よくがんばりました。", cells)
            Assert.Equal("2_佐藤 はると", wb.Worksheet(2).Name)
        End Using
    End Sub

    ''' <summary>
    ''' 評価の貼り付け：テストの得点（A・B の基準点）から、表示中の児童の観点の評価が入る
    ''' </summary>
    <Fact>
    Public Sub 評価の貼り付けはテストの得点から観点の評価を入れる()
        ログイン()
        単元テストの得点(45, 30)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            ' The rows are looked up by name because the maths rows come after the Japanese rows,
            ' and their position depends on the layout.
            Dim rowTech As Integer = GakRow(gak, "算数", "知識・技能")
            Dim rowThink As Integer = GakRow(gak, "算数", "思考・判断・表現")
            Assert.Equal("", gak.ActiveSheet.Cells(rowTech, COL_GAK_Hyoka).Text)

            ' The paste options dialog is accepted as it opens, with its default choices.
            OnDialog(Of PRJ_Ayumi.F_AyumiPaste1)(Sub(dlg) Click(Find(Of Control)(dlg, "btnOK")))
            Click(Find(Of Control)(frm, "btnPasteHyoka"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            ' The pasted evaluations follow the thresholds: 45 reaches the A line of 40, and 30
            ' reaches only the B line of 25.
            Assert.Equal("A", gak.ActiveSheet.Cells(rowTech, COL_GAK_Hyoka).Text)
            Assert.Equal("B", gak.ActiveSheet.Cells(rowThink, COL_GAK_Hyoka).Text)
            SelectJido(frm, "T010002")
            ' The paste affects only the pupil who was displayed, and the second pupil has no
            ' scores anyway.
            Assert.Equal("", gak.ActiveSheet.Cells(rowTech, COL_GAK_Hyoka).Text)
        End Using
    End Sub

    ''' <summary>
    ''' マウス用テンキー：評価の欄を選んでテンキーの「A」を押すと、その観点の評価に入る
    ''' </summary>
    <Fact>
    Public Sub テンキーの評価は選んだ観点の評価の欄に入る()
        ログイン()
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            Dim row As Integer = GakRow(gak, "国語", "思考・判断・表現")
            ' 利用者がセルをクリックしたときと同じく、セルを選んで入力の状態にする
            gak.Focus()
            ' This puts the cell into the state the tenkey's buttons act on, which is the active
            ' evaluation cell.
            gak.CustomSetActiveCell(row, COL_GAK_Hyoka, True)
            Application.DoEvents()
            Click(Find(Of Control)(frm, "btnTenkey"))
            ' The tenkey opens without being modal, so the click returns at once. Single also
            ' asserts that exactly one tenkey form is open.
            Dim tenkey As PRJ_Ayumi.F_TenkeyGak = Application.OpenForms.OfType(Of PRJ_Ayumi.F_TenkeyGak)().Single()
            Find(Of Button)(tenkey, "btnHyokaA").PerformClick()
            Application.DoEvents()
            Assert.Equal("A", gak.ActiveSheet.Cells(row, COL_GAK_Hyoka).Text)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The tenkey is closed explicitly because the Using block disposes only the main form.
            tenkey.Close()
        End Using
    End Sub

    ''' <summary>
    ''' 一覧表入力：タブごとの「一覧表入力」でクラス全員の一覧の画面が開く
    ''' </summary>
    <Fact>
    Public Sub 一覧表入力のボタンはタブのクラスの一覧の画面を開く()
        ログイン()
        Dim opened As New List(Of String)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            ' Every tick, this records the full type name of each visible form other than the main
            ' form, image previews and message boxes, then closes it. Closing is what lets each
            ' blocking button click return.
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f Is frm OrElse Not f.Visible OrElse {"F_ImagePreview", "MessageBoxForm"}.Contains(f.GetType().Name) Then Continue For
                                        opened.Add(f.GetType().FullName)
                                        f.Close()
                                    Next
                                End Sub
            frm.Show()
            Application.DoEvents()
            ' The timer starts only after the main form is shown, so only forms opened by the
            ' button clicks are recorded.
            tm.Start()
            Dim tab As TabControl = Find(Of TabControl)(frm, "TabControl1")
            ' Each pair is a tab page and the list-input button on it. The last pair uses
            ' btnAllInputSin on the tpgOth page.
            For Each pair As String() In {New String() {"tpgGak", "btnAllInputGak"}, New String() {"tpgSei", "btnAllInputSei"},
                                          New String() {"tpgSou", "btnAllInputSou"}, New String() {"tpgGai", "btnAllInputGai"},
                                          New String() {"tpgSkn", "btnAllInputSkn"}, New String() {"tpgOth", "btnAllInputSin"}}
                tab.SelectedTab = Find(Of TabPage)(frm, pair(0))
                Application.DoEvents()
                Click(Find(Of Control)(frm, pair(1)))
            Next
            ' The timer is disposed before the assertions so it cannot close anything opened
            ' later.
            tm.Dispose()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' The expected names are in the same order as the clicks, so both the screen type and the
        ' order are checked.
        Assert.Equal({"PRJ_Ayumi.F_AyumiL", "PRJ_Ayumi.F_AyumiSeikatsuL", "PRJ_Sougou.F_SougouL", "PRJ_English.F_EnglishL",
                      "PRJ_Ayumi.F_SyokenIchiran", "PRJ_JidouBody.F_Ikkatsu"}, opened.ToArray())
    End Sub

    ''' <summary>
    ''' 所見一覧の Excel 出力：「所見一覧」の出力の設定で「所見」の「総合所見」を選び保存先を選ぶと、クラスの児童の所見がシートに入る
    ''' </summary>
    <Fact>
    Public Sub 所見一覧のExcelは児童の所見を出す()
        ログイン()
        Dim strFile As String = Path.Combine(_Dir, "所見一覧.xlsx")
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Only the second pupil gets a comment, inserted directly into the database, so the export
        ' has to read it from the database rather than from the form.
        db.ExecuteParams("INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, Syoken) VALUES (?, 2024, 1, ?)", "T010002", "進んで発表しました。")
        db.DisConnect(True)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgSkn")
            Application.DoEvents()
            ' The save dialog poll is armed first, then the type and item are chosen and OK is
            ' pressed, which leads to the save dialog.
            OnDialog(Of PRJ_Ayumi.F_SyokenExcel)(Sub(dlg)
                                                   SaveAs(strFile)
                                                   Find(Of RadioButton)(dlg, "rdbType2").Checked = True
                                                   Find(Of CheckBox)(dlg, "chkKomoku4").Checked = True
                                                   Click(Find(Of Control)(dlg, "btnOK"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnSyoken"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            ' The used cells of every sheet are flattened into one list of strings, so the
            ' assertions do not depend on where the export places each value.
            Dim texts As List(Of String) = wb.Worksheets.SelectMany(Function(ws) ws.CellsUsed()).Select(Function(c) c.GetString()).ToList()
            Assert.Contains("進んで発表しました。", texts)
            ' The pupil's name may share a cell with other text, so a substring match is used.
            Assert.Contains(texts, Function(t) t.Contains("佐藤 はると"))
        End Using
    End Sub

    ''' <summary>
    ''' 月ごとの記録の貼り付け：出欠の「月ごとの記録を備考に貼り付け」で、表示中の児童の学期の月の備考が出欠の備考に入る
    ''' </summary>
    <Fact>
    Public Sub 月ごとの記録は出欠の備考に月を付けて入る()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Month 5 is stored through GetMonthVal, so the row carries the same month value the paste
        ' looks up for that month.
        db.ExecuteParams("INSERT INTO D_JIDO_INFO_M (JidoId, Nendo, Month, Biko) VALUES (?, 2024, ?, ?)", "T010001", ComShare.clsUtil.GetMonthVal(5), "遠足の班長")
        db.ExecuteParams("INSERT INTO D_JIDO_INFO_M (JidoId, Nendo, Month, Biko) VALUES (?, 2024, ?, ?)", "T010002", ComShare.clsUtil.GetMonthVal(5), "運動会の応援")
        db.DisConnect(True)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgSyu")
            Application.DoEvents()
            OnDialog(Of PRJ_Sido.F_PasteOption)(Sub(dlg) Click(Find(Of Control)(dlg, "btnOK")))
            Click(Find(Of Control)(frm, "btnMonthPasteGaki"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The pasted note gets a full-width month number and "月：" in front of it, and only for
            ' the pupil being displayed.
            Assert.Equal("５月：遠足の班長", Find(Of TextBox)(frm, "txtBiko1").Text)
            SelectJido(frm, "T010002")
            ' The second pupil's note stays empty because the paste affected only the first pupil.
            Assert.Equal("", Find(Of TextBox)(frm, "txtBiko1").Text)
        End Using
    End Sub

    ''' <summary>
    ''' 児童情報の貼り付け：総合の「児童情報の貼り付け」で、表示中の児童の総合的な学習の記録（学習活動）が通知表の欄に入る
    ''' </summary>
    <Fact>
    Public Sub 児童情報の貼り付けは総合的な学習の記録を入れる()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Both pupils get term-1 learning records; only the record of the pupil being displayed
        ' should be pasted.
        db.ExecuteParams("INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, SGnaiyo) VALUES (?, 2024, 1, ?)", "T010001", "町の昔を調べた")
        db.ExecuteParams("INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, SGnaiyo) VALUES (?, 2024, 1, ?)", "T010002", "川の生き物を調べた")
        db.DisConnect(True)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgSou")
            Application.DoEvents()
            OnDialog(Of PRJ_Ayumi.F_AyumiPaste2)(Sub(dlg) Click(Find(Of Control)(dlg, "btnOK")))
            Click(Find(Of Control)(frm, "btnPasteJidoSou"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' Only the first pupil's record is pasted, and it goes into the integrated-study text
            ' box.
            Assert.Equal("町の昔を調べた", Find(Of TextBox)(frm, "txtSougou1").Text)
            SelectJido(frm, "T010002")
            Assert.Equal("", Find(Of TextBox)(frm, "txtSougou1").Text)
        End Using
    End Sub

    ''' <summary>
    ''' 文字数の目安：所見を書くと、改行を数えない文字数と書式の目安（総合所見 200 文字）が出る
    ''' </summary>
    <Fact>
    Public Sub 所見の文字数は改行を除いて目安と並べて出す()
        ログイン()
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            ' A CRLF sits between the two parts, so the text is seven characters long but only
            ' five count.
            Find(Of TextBox)(frm, "txtSyoken1").Text = "あいう" & vbCrLf & "えお"
            ' The label shows the count, a full-width slash and space, then the limit of 200 for
            ' this item.
            Assert.Equal("5／ 200文字(目安)", Find(Of Label)(frm, "lblCounterSkn").Text)
        End Using
    End Sub

    ''' <summary>
    ''' 評定の自動計算：評定の設定で自動計算と基準点（評定３は平均 2.5 点以上、評定２は 1.5 点以上）を決めると、
    ''' 観点の評価（A=3 B=2 C=1）の平均から評定が入る
    ''' </summary>
    <Fact>
    Public Sub 評定は観点の評価の平均と基準点から自動で入る()
        ログイン()
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
            ' The evaluations are A, A, B for Japanese and B, C, C for maths, which are entered
            ' into the cells before the automatic grading runs.
            gak.ActiveSheet.Cells(GakRow(gak, "国語", "知識・技能"), COL_GAK_Hyoka).Text = "A"
            gak.ActiveSheet.Cells(GakRow(gak, "国語", "思考・判断・表現"), COL_GAK_Hyoka).Text = "A"
            gak.ActiveSheet.Cells(GakRow(gak, "国語", "主体的に学習に取り組む態度"), COL_GAK_Hyoka).Text = "B"
            gak.ActiveSheet.Cells(GakRow(gak, "算数", "知識・技能"), COL_GAK_Hyoka).Text = "B"
            gak.ActiveSheet.Cells(GakRow(gak, "算数", "思考・判断・表現"), COL_GAK_Hyoka).Text = "C"
            gak.ActiveSheet.Cells(GakRow(gak, "算数", "主体的に学習に取り組む態度"), COL_GAK_Hyoka).Text = "C"

            OnDialog(Of PRJ_Ayumi.F_AyumiHyotei)(Sub(dlg)
                                                   ' rdbHyotei2 switches on automatic calculation, and
                                                   ' the threshold table is filled in the same dialog.
                                                   Find(Of RadioButton)(dlg, "rdbHyotei2").Checked = True
                                                   Dim hyo As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpreadHyo")
                                                   ' Row 0 is skipped. For every subject row, column 2
                                                   ' is set to 2.5 as the line for grade 3 and column 1
                                                   ' to 1.5 as the line for grade 2.
                                                   For r As Integer = 1 To hyo.ActiveSheet.RowCount - 1
                                                       hyo.ActiveSheet.Cells(r, 2).Text = "2.5"
                                                       hyo.ActiveSheet.Cells(r, 1).Text = "1.5"
                                                   Next
                                                   Click(Find(Of Control)(dlg, "btnOK"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnFncHyotei"))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())

            ' 国語 (3+3+2)/3 = 2.6 → 3、算数 (2+1+1)/3 = 1.3 → 1
            Dim hyotei As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadHyo")
            ' Row 2 of the grade sheet holds the subject names and row 3 the grades. Column 0 is
            ' skipped, and a repeated subject name would simply overwrite the earlier entry.
            Dim grades As New Dictionary(Of String, String)
            For c As Integer = 1 To hyotei.ActiveSheet.ColumnCount - 1
                grades(hyotei.ActiveSheet.Cells(2, c).Text) = hyotei.ActiveSheet.Cells(3, c).Text
            Next
            Assert.Equal("3", grades("国語"))
            Assert.Equal("1", grades("算数"))
        End Using
    End Sub

    ''' <summary>
    ''' 評定の設定の貼り付け：基準点の表に貼り付けると、範囲（0.0～3.0）の数だけ小数 1 桁で入り、数でないもの・範囲の外は入らない
    ''' </summary>
    <Fact>
    Public Sub 評定の基準点の貼り付けは範囲の数だけ入れる()
        ログイン()
        Dim cells As New List(Of String)
        評定の設定で(Sub(dlg)
                       Find(Of RadioButton)(dlg, "rdbHyotei2").Checked = True
                       Dim hyo As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpreadHyo")
                       ' The active cell at row 1, column 1 is the top-left corner that the pasted
                       ' block lands on.
                       hyo.ActiveSheet.SetActiveCell(1, 1)
                       ' The clipboard holds a two-by-two block: 2 and 4 on the first line, and あ
                       ' and a full-width 1.5 on the second.
                       Clipboard.SetText("2" & vbTab & "4" & vbCrLf & "あ" & vbTab & "１．５")
                       '右クリックのメニューの「Excelから貼り付け」
                       Dim menu As ContextMenuStrip = CType(GetType(ComSpread.ComSpread).GetProperty("CustomMenu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(hyo), ContextMenuStrip)
                       menu.Items.Cast(Of ToolStripItem)().First(Function(m) m.Text = "Excelから貼り付け").PerformClick()
                       cells.AddRange({hyo.ActiveSheet.Cells(1, 1).Text, hyo.ActiveSheet.Cells(1, 2).Text, hyo.ActiveSheet.Cells(2, 1).Text, hyo.ActiveSheet.Cells(2, 2).Text})
                   End Sub)
        ' The results follow the rules: 2 becomes 2.0, 4 is out of range and あ is not a number so
        ' both are left empty, and the full-width 1.5 is accepted as 1.5.
        Assert.Equal({"2.0", "", "", "1.5"}, cells.ToArray())
    End Sub

    ''' <summary>
    ''' 評定の設定の教科のタブ：選んでいる教科のタブは明るく、ほかのタブは灰色に描く
    ''' </summary>
    <Fact>
    Public Sub 評定の設定の教科のタブは選んだタブを明るく描く()
        ログイン()
        Dim colors As New List(Of Integer)
        評定の設定で(Sub(dlg)
                       Dim tab As TabControl = Find(Of TabControl)(dlg, "TabCtl")
                       ' The second subject tab is selected, so the first tab must be drawn grey
                       ' and the second one bright.
                       tab.SelectedIndex = 1
                       Using bmp As New Bitmap(tab.Width, tab.Height)
                           tab.DrawToBitmap(bmp, New Rectangle(0, 0, tab.Width, tab.Height))
                           For i As Integer = 0 To 1
                               Dim rc As Rectangle = tab.GetTabRect(i)
                               ' Each colour is sampled three pixels inside the top-left corner of
                               ' its tab rectangle, away from the border lines.
                               colors.Add(bmp.GetPixel(rc.Left + 3, rc.Top + 3).ToArgb())
                           Next
                       End Using
                   End Sub)
        Assert.Equal({Color.Gainsboro.ToArgb(), Color.FromArgb(250, 250, 240).ToArgb()}, colors.ToArray())
    End Sub

    ''' <summary>
    ''' 評価・生活・特別活動の Excel（所見の「Excel」の種類 1、検印欄 1 つ）：児童の評価はその児童の名前の行に、評価の数は A・B・C の見出しの行に入る
    ''' </summary>
    <Fact>
    Public Sub 評価のExcelは児童の評価を名前の行に出す()
        ログイン()
        検印("校長")
        Dim strFile As String = Path.Combine(_Dir, "評価行動特活.xlsx")
        ' Only the second pupil gets an A for subject 1, viewpoint 11, so exactly one A should be
        ' counted.
        Execute(_DBFile, "INSERT INTO D_AYUMI_HYOKA (JidoId, Nendo, Gaki, SubjectCd, KantenCd, RyoikiCd, Hyoka) VALUES (?, 2024, 1, 1, 11, 0, 'A')", "T010002")
        TabDialogOK(Of PRJ_Ayumi.F_SyokenExcel)("tpgSkn", "btnSyoken", "rdbType1", strFile)
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            ' The pupil's row is found by the name in column 2, and column 4 of that row holds the
            ' evaluation.
            Dim rowJido As Integer = ws.Column(2).CellsUsed().First(Function(c) c.GetString() = "佐藤 はると").Address.RowNumber
            Assert.Equal("A", ws.Cell(rowJido, 4).GetString())
            ' The row whose column 1 starts with "A(" is the A heading, and its column 4 must
            ' count the single A.
            Dim rowA As Integer = ws.Column(1).CellsUsed().First(Function(c) c.GetString().StartsWith("A(")).Address.RowNumber
            Assert.Equal("1", ws.Cell(rowA, 4).GetString())
        End Using
        ' The seal label set up before the export must appear among the texts of the workbook's
        ' shapes.
        Assert.Contains("校長", ShapeTexts(strFile))
    End Sub

    ''' <summary>
    ''' 校務支援の出欠（出欠のタブ）：書き出しを選んで OK で、保存先のブックに児童の学期の出欠の日数が書かれる
    ''' </summary>
    <Fact>
    Public Sub 校務支援の出欠の書き出しは児童の出欠をブックに書く()
        ログイン()
        Dim strFile As String = Path.Combine(_Dir, "出欠席の記録.xlsx")
        ' Term-1 attendance for the first pupil: 70 school days, 2 days of sickness and 1 late
        ' arrival, with the other counts at zero.
        Execute(_DBFile, "INSERT INTO D_SYUSSEKI_S (JidoId, Nendo, Gaki, Jnichi, Teishi, Kibiki, Byouki, Jiko, Chikoku, Soutai) VALUES (?, 2024, 1, 70, 0, 0, 2, 0, 1, 0)", "T010001")
        TabDialogOK(Of PRJ_Ayumi.F_C4Syuketu)("tpgSyu", "btnKomuSyu", "rdbWrite", strFile)
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            ' Row 3 of the written sheet holds the first pupil: the name in column 5, then days,
            ' sickness and late arrivals in columns 8, 11 and 13.
            Assert.Equal("小野 さくら/70/2/1", ws.Cell(3, 5).GetString() & "/" & ws.Cell(3, 8).GetString() & "/" & ws.Cell(3, 11).GetString() & "/" & ws.Cell(3, 13).GetString())
        End Using
    End Sub

    ''' <summary>
    ''' 校務支援の出欠の読み込み（月ごとの入力）：書き出したブックの備考の上の学期名を消して読み込むと、落ちずに学期が違うと
    ''' 知らせ、出欠は入れない
    ''' </summary>
    <Fact>
    Public Sub 校務支援の出欠の読み込みは備考の学期名が無いブックを学期違いとして入れない()
        ログイン()
        ' The Syuseki setting is inserted and the teacher data is reloaded so the forms see it.
        Execute(_DBFile, "INSERT INTO M_SENSEI_FNC (TeacherId, Nendo, Nen, Syuseki) VALUES ('T01', 2024, 3, 1)")
        先生のデータを読む(_DBFile, "T01")
        Dim strFile As String = Path.Combine(_Dir, "出欠席の記録.xlsx")
        TabDialogOK(Of PRJ_Ayumi.F_C4Syuketu)("tpgSyu", "btnKomuSyu", "rdbWrite", strFile)
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            '雛形（C4出欠席の記録.xlsx）は空の置き換えなので、雛形にある児童の欄の見出しを入れる
            Dim heads As String() = {"生徒管理コード", "学年", "組", "番号", "氏名", "入力年度", "入力学期"}
            ' The seven headings go into row 1, columns 1 to 7.
            For i As Integer = 0 To heads.Length - 1
                ws.Cell(1, i + 1).Value = heads(i)
            Next
            ' Single also asserts that row 2 has exactly one note heading.
            Dim biko As ClosedXML.Excel.IXLCell = ws.Row(2).CellsUsed().Single(Function(c) c.GetString() = "備考")
            ' Before clearing it, the cell above the note heading must hold the term value 1.
            ' Clearing that cell and saving produces the book with the term name removed.
            Assert.Equal("1", ws.Cell(1, biko.Address.ColumnNumber).GetString())
            ws.Cell(1, biko.Address.ColumnNumber).Clear()
            wb.Save()
        End Using
        TabDialogOK(Of PRJ_Ayumi.F_C4Syuketu)("tpgSyu", "btnKomuSyu", "rdbRead", strFile)
        ' The read must not have inserted any monthly attendance rows.
        Assert.Empty(Rows(_DBFile, "SELECT JidoId FROM D_SYUSSEKI_M"))
    End Sub

    ''' <summary>
    ''' クラスを変える前に、表示中のクラスの入力を保存する
    ''' </summary>
    <Fact>
    Public Sub クラスを変えると前のクラスの入力を保存する()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' A second class with one pupil is added for the same teacher, then G_TC is rebuilt
        ' through the global connection so the teacher's class list includes it.
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "2", 0, "T01C002", "T01", 2)
        db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", "T010003", 2024, "T01C002", "田中 みく", "", "2")
        db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C002", "T01C002", "T010003", 1, 1)
        db.DisConnect(True)
        ComDB.DBGlobal.G_DB.Connect()
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "T01")
        ComDB.DBGlobal.G_DB.DisConnect(True)

        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(frm, "txtSyoken1").Text = "友達に優しく接しました。"
            ' 学級コンボで2組を選ぶ（利用者が一覧から選ぶときと同じく ItemSelected が起きる）
            Dim cmb As ComControl.ComHimaClassCombo = Find(Of ComControl.ComHimaClassCombo)(frm, "cmbClass")
            Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
            ' The combo's private drop-down is replaced with one whose SelectedItem is 1, which is
            ' taken to be the second class. Invoking the private ItemSelected handler then mimics
            ' a user's choice.
            GetType(ComControl.ComHimaCombobox).GetField("_DropDown", flags).SetValue(cmb, New ComControl.ComHimaDropDown With {.SelectedItem = 1})
            GetType(ComControl.ComHimaCombobox).GetMethod("ItemSelected", flags).Invoke(cmb, New Object() {cmb, EventArgs.Empty})
            Application.DoEvents()
            ' The global class id must follow the selection.
            Assert.Equal("T01C002", ComShare.GL.clsGlobal.G_ClassId)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The query has no class filter, so this single row shows that the first class's
            ' comment was saved and nothing else was written.
            Assert.Equal({"T010001|友達に優しく接しました。"}, Rows(_DBFile, "SELECT JidoId, Syoken FROM D_AYUMI_JIDO WHERE Gaki = 1").ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' 文例集：所見の「文例」で先生の文例（学習所見・3年）の一覧が開き、「貼り付け」で所見の欄に入る
    ''' </summary>
    <Fact>
    Public Sub 文例集の貼り付けは所見の欄に文例を入れる()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' One fixed entry for KomokuId 6, grade 3, point 1 is inserted for the teacher.
        db.ExecuteParams("INSERT INTO M_BUNREI (TeacherId, Nendo, KomokuId, NEN, Point, Id, Bunrei, Fix, InsertDate) VALUES ('T01', 2024, 6, 3, 1, 1, ?, 1, '20240401000000000')", "学習に意欲的に取り組みました。")
        db.DisConnect(True)

        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim tab As TabControl = Find(Of TabControl)(frm, "TabControl1")
            tab.SelectedTab = Find(Of TabPage)(frm, "tpgSkn")
            Application.DoEvents()
            ' The comment box is cleared first, so after the paste it holds only the example
            ' sentence.
            Find(Of TextBox)(frm, "txtSyoken1").Text = String.Empty
            Click(Find(Of Control)(frm, "btnBunrei"))
            ' The example-text list opens without being modal, so it is already in OpenForms when
            ' the click returns.
            Dim dlg As ComDialog.ComJidoBunrei = Application.OpenForms.OfType(Of ComDialog.ComJidoBunrei)().Single()
            Dim spr As FarPoint.Win.Spread.FpSpread = Find(Of FarPoint.Win.Spread.FpSpread)(dlg, "FpSpread1")
            ' Row 1, column 0 is the text of the first entry.
            Assert.Equal("学習に意欲的に取り組みました。", spr.ActiveSheet.Cells(1, 0).Text)
            '１つめの文例の「貼り付け」ボタン（2行目の右の列）
            GetType(FarPoint.Win.Spread.FpSpread).GetMethod("OnButtonClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(spr, {New FarPoint.Win.Spread.EditorNotifyEventArgs(Nothing, Nothing, 1, 1)})
            Application.DoEvents()
            Assert.Equal("学習に意欲的に取り組みました。", Find(Of TextBox)(frm, "txtSyoken1").Text)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            dlg.Close()
        End Using
    End Sub

    ''' <summary>
    ''' 文例集の並べ替え：２つめの文例の本文をクリックして「上へ」が使えるようになったあと、１つめの文例の見出しの行の
    ''' 右の列を選んで「上へ」を押しても、画面は落ちず、文例の並びも変わらない
    ''' </summary>
    <Fact>
    Public Sub 文例集の上へは見出しの行を選んだときは文例を動かさない()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO M_BUNREI (TeacherId, Nendo, KomokuId, NEN, Point, Id, Bunrei, Fix, InsertDate) VALUES ('T01', 2024, 6, 3, 1, 1, ?, 0, '20240401000000000')", "学習に意欲的に取り組みました。")
        db.ExecuteParams("INSERT INTO M_BUNREI (TeacherId, Nendo, KomokuId, NEN, Point, Id, Bunrei, Fix, InsertDate) VALUES ('T01', 2024, 6, 3, 1, 2, ?, 0, '20240401000000000')", "進んで発表しました。")
        db.DisConnect(True)

        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgSkn")
            Application.DoEvents()
            Click(Find(Of Control)(frm, "btnBunrei"))
            Dim dlg As ComDialog.ComJidoBunrei = Application.OpenForms.OfType(Of ComDialog.ComJidoBunrei)().Single()
            Dim spr As FarPoint.Win.Spread.FpSpread = Find(Of FarPoint.Win.Spread.FpSpread)(dlg, "FpSpread1")
            Dim cellClick As MethodInfo = GetType(FarPoint.Win.Spread.FpSpread).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' The second entry's text is at row 6 and the first entry's text at row 1, so each
            ' entry takes five rows, with its heading row first.
            Assert.Equal("進んで発表しました。", spr.ActiveSheet.Cells(6, 0).Text)
            '２つめの文例の本文（7行目）の左の列をクリック
            cellClick.Invoke(spr, {New FarPoint.Win.Spread.CellClickEventArgs(Nothing, 6, 0, 0, 0, MouseButtons.Left, False, False)})
            ' The active cell is moved to the clicked cell as well, so the click handler and the
            ' sheet's current cell agree.
            spr.ActiveSheet.SetActiveCell(6, 0)
            Assert.True(Find(Of Control)(dlg, "btnUp").Enabled)
            '１つめの文例の見出しの行（1行目）の右の列をクリックして「上へ」
            cellClick.Invoke(spr, {New FarPoint.Win.Spread.CellClickEventArgs(Nothing, 0, 1, 0, 0, MouseButtons.Left, False, False)})
            spr.ActiveSheet.SetActiveCell(0, 1)
            ' After pressing Up with a heading row selected, the error log must stay empty and the
            ' stored order must be unchanged.
            ClickButton(dlg, "btnUp")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The ids still pair with the same texts, so no entry moved.
            Assert.Equal({"1|学習に意欲的に取り組みました。", "2|進んで発表しました。"}, Rows(_DBFile, "SELECT Id, Bunrei FROM M_BUNREI ORDER BY Id").ToArray())
            dlg.Close()
        End Using
    End Sub

    ''' <summary>
    ''' 文例集の書き出しと読込：所見の「文例」の一覧で「閉じる」（Excel 出力）を押すと、保存先のブック（雛形の写し）に
    ''' 学年・ポイント・文例が書かれ、「登録」（文例集の読込）でそのブックを総合所見へ読み込むと同じ文例が登録される
    ''' </summary>
    <Fact>
    Public Sub 文例集の書き出したブックを読込で登録できる()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO M_BUNREI (TeacherId, Nendo, KomokuId, NEN, Point, Id, Bunrei, Fix, InsertDate) VALUES ('T01', 2024, 6, 3, 1, 1, ?, 1, '20240401000000000')", "学習に意欲的に取り組みました。")
        db.DisConnect(True)
        Dim file As String = Path.Combine(_Dir, "学習所見文例集.xlsx")

        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgSkn")
            Application.DoEvents()
            Click(Find(Of Control)(frm, "btnBunrei"))
            Dim dlg As ComDialog.ComJidoBunrei = Application.OpenForms.OfType(Of ComDialog.ComJidoBunrei)().Single()
            ' Closing the list leads to a save dialog, and SaveFileAs answers it with the target
            ' book.
            WithDialogs(Sub() ClickButton(dlg, "btnClose"), Sub(f) SaveFileAs(f, file))
            '読込の画面は項目（総合所見）のまま OK、ファイルの選択で書き出したブックを開く
            WithDialogs(Sub() ClickButton(dlg, "btnOK"),
                        Sub(f)
                            ' The read-write dialog's OK is posted with BeginInvoke so it runs
                            ' from the message queue after the callback returns; any other dialog
                            ' is the file chooser and gets the exported book.
                            If TypeOf f Is ComDialog.ComBunreiReadWrite Then
                                f.BeginInvoke(New Action(Sub() ClickButton(f, "btnOK")))
                            Else
                                SaveFileAs(f, file)
                            End If
                        End Sub)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            dlg.Close()
        End Using

        Using wb As New ClosedXML.Excel.XLWorkbook(file)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
            ' The exported sheet is named after the item, and row 2 holds the grade, the point and
            ' the example text.
            Assert.Equal({"学習所見", "3年", "所見", "学習に意欲的に取り組みました。"}, {ws.Name, ws.Cell("A2").GetString(), ws.Cell("B2").GetString(), ws.Cell("C2").GetString()})
        End Using
        ' KomokuId 6 is excluded so only the imported copy remains; it comes back as item 1 for
        ' grade 3, point 1, with the same text.
        Assert.Equal({"1|3|1|学習に意欲的に取り組みました。"}, Rows(_DBFile, "SELECT KomokuId, NEN, Point, Bunrei FROM M_BUNREI WHERE KomokuId <> 6").ToArray())
    End Sub

    ''' <summary>
    ''' 評定の設定（学級担任）：教科ごとの観点の A・B・C の組み合わせの表が出て、自動計算を選んで OK すると、
    ''' 開き直しても自動計算が選ばれている
    ''' </summary>
    <Fact>
    Public Sub 評定の設定は学級担任に組み合わせの表を出し自動計算を開き直しても選ぶ()
        ログイン()
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim count As Integer = 0
            Dim first As String() = Nothing
            OnDialog(Of PRJ_Ayumi.F_AyumiHyotei)(Sub(dlg)
                                                   ' The row count and the first five columns of row 1
                                                   ' are read before switching to automatic
                                                   ' calculation.
                                                   Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(dlg, "FpSpreadSub1").ActiveSheet
                                                   count = sheet.RowCount
                                                   first = Enumerable.Range(0, 5).Select(Function(c) sheet.Cells(1, c).Text).ToArray()
                                                   Find(Of RadioButton)(dlg, "rdbHyotei2").Checked = True
                                                   Click(Find(Of Control)(dlg, "btnOK"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnFncHyotei"))
            ' 国語の観点 3 つ：見出しの下に A・B・C の数の組み合わせ 10 通り（A が 3 つは合計 9・平均 3.0）
            Assert.Equal(11, count)
            Assert.Equal({"3", "0", "0", "9", "3.0"}, first)

            Dim auto As Boolean = False
            OnDialog(Of PRJ_Ayumi.F_AyumiHyotei)(Sub(dlg)
                                                   ' The second opening only reads whether automatic
                                                   ' calculation is still selected, then closes without
                                                   ' saving.
                                                   auto = Find(Of RadioButton)(dlg, "rdbHyotei2").Checked
                                                   Click(Find(Of Control)(dlg, "btnClose"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnFncHyotei"))
            Assert.True(auto)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>
    ''' 単元の評価：書式に単元評価の要素（国語）があると、通知表から開いた画面に教科の単元と単元グループが出る。
    ''' 単元をグループへ移して閉じると保存され、開き直すとそのグループに出る
    ''' </summary>
    <Fact>
    Public Sub 単元の評価は単元をグループに移して保存し開き直すと出す()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Two display items are saved for Japanese in term 1: a knowledge-and-skills viewpoint
        ' (11000) and a unit-evaluation group (61001), with the label used as both name and item.
        For Each k As Object() In {New Object() {11000, "知識・技能"}, New Object() {61001, "単元の評価"}}
            db.ExecuteParams("INSERT INTO M_GAKUSYU_YOSU_SAVE (SyoshikiMei, TeacherId, Nendo, Nen, Gaki, SubjectCd, SubjectNm, KantenCd, KantenNm, Komoku, HyojiFlg) VALUES ('T01', 'T01', 2024, 3, 1, 1, '国語', ?, ?, ?, 1)", k(0), k(1), k(1))
        Next
        ' One unit for subject 1 gives the dialog exactly one unit to move into a group.
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 1, '0101', 'きつつきの商売', 0, 0, 0, 100, 0, 0, 0, 1)")
        db.DisConnect(True)

        ' This returns a private event handler of F_TangenHyoka by name, taking a sender of type
        ' Object and an argument of the given event type.
        Dim handler As Func(Of String, Type, MethodInfo) = Function(n, t) GetType(PRJ_Ayumi.F_TangenHyoka).GetMethod(n, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(Object), t}, Nothing)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            Dim group As String = Nothing
            OnDialog(Of PRJ_Ayumi.F_TangenHyoka)(Sub(dlg)
                                                   group = Find(Of Control)(dlg, "edtName1").Text
                                                   ' 単元を選んでグループ 1 の欄へドラッグ＆ドロップする
                                                   Dim tangen As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread0")
                                                   ' The first cell of the unit list is selected, which
                                                   ' is the item the drag carries.
                                                   tangen.ActiveSheet.AddSelection(0, 0, 1, 1)
                                                   ' Mouse-up on the unit list and then a drop on the
                                                   ' group list with an empty data object move the
                                                   ' selected unit the way a drag would.
                                                   handler("FpSpread_MouseUp", GetType(MouseEventArgs)).Invoke(dlg, {tangen, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                                   handler("FpSpread_DragDrop", GetType(DragEventArgs)).Invoke(dlg, {Find(Of ComSpread.ComSpread)(dlg, "FpSpread1"), New DragEventArgs(New DataObject(""), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                                                   Click(Find(Of Control)(dlg, "btnClose"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnTangenHyoka"))
            Assert.Equal("単元の評価", group)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The saved row links term 1, subject 1 and unit 0101 to the group's KantenCd 61001.
            Assert.Equal({"1|1|0101|61001"}, Rows(_DBFile, "SELECT Gaki, SubjectCd, TangenCd, KantenCd FROM M_TANGEN_HYOKA").ToArray())

            Dim texts As String() = Nothing
            OnDialog(Of PRJ_Ayumi.F_TangenHyoka)(Sub(dlg)
                                                   ' When reopened, the group list's first cell must
                                                   ' show the unit and the unit list must be empty,
                                                   ' because the unit now sits in the group.
                                                   texts = {Find(Of ComSpread.ComSpread)(dlg, "FpSpread1").ActiveSheet.Cells(0, 0).Text, Find(Of ComSpread.ComSpread)(dlg, "FpSpread0").ActiveSheet.RowCount.ToString()}
                                                   Click(Find(Of Control)(dlg, "btnClose"))
                                               End Sub)
            Click(Find(Of Control)(frm, "btnTangenHyoka"))
            Assert.Equal({"きつつきの商売", "0"}, texts)
        End Using
    End Sub

End Class
