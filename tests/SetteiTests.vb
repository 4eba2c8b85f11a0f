Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' テストの設定（007 F_Setteikyo）、補助簿（025）、道徳の設定（015 F_SetteiDotoku）を、出荷する SQL から作った
''' 年度データベースの先生で、画面のコードを通して確かめる。
''' </summary>
Public Class SetteiTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own temporary folder named with a fresh GUID, because xUnit creates a new
    ''' instance of the class for every test. The databases and exported files of one test therefore
    ''' never meet another's, and Dispose removes the folder afterwards.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "SetteiTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This is the year database that P_CURRENTDB points at. ログイン builds it from main.sql the first
    ''' time it runs in a test, and later logins reuse it.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    ''' <summary>
    ''' This is the fixed database built from fix.sql. Some tests patch its master rows (S_TEST,
    ''' S_TANGEN) before opening a screen, so the screen reads the changed masters.
    ''' </summary>
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")

    ' テストの設定の列（デザイナーのシート）
    Private Const ROW_Data1 As Integer = 2
    ''' <summary>
    ''' These are sheet column indexes in the test-settings grid. COL_TangenNm + 1 is the viewpoint
    ''' column filled by the insert test. COL_GakiRowFlg holds "1" on term rows, which GridRows uses
    ''' to mark them.
    ''' </summary>
    Private Const COL_TangenNm As Integer = 2
    Private Const COL_Haiten1 As Integer = 4
    Private Const COL_HyokaA1 As Integer = 5
    Private Const COL_OmomiRitsu As Integer = 23
    Private Const COL_GakiRowFlg As Integer = 36

    ''' <summary>
    ''' This is a Windows Forms timer, so its ticks run on the UI thread. A modal dialog runs its
    ''' own message loop, so the ticks keep firing while a test is blocked inside ShowDialog, and
    ''' AnswerDialogs can drive the dialog from there.
    ''' </summary>
    Private ReadOnly _Watch As New Timer
    ''' <summary>メッセージに「はい」と答えるか（いいえなら閉じる）</summary>
    Private _Yes As Boolean = True
    ''' <summary>開いた子画面（ダイアログ）を操作する手順（順に使う）</summary>
    Private ReadOnly _Dialogs As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Forms that were already handled. Recording them makes each dialog get exactly one answer,
    ''' even if it is still open on the next tick.
    ''' </summary>
    Private ReadOnly _Answered As New List(Of Form)
    ''' <summary>ファイルの選択に答えるファイル名（順に使う）</summary>
    Private ReadOnly _Files As New Queue(Of String)
    ''' <summary>子画面の手順の中で起きた例外</summary>
    Private ReadOnly _DialogErrors As New List(Of String)
    ''' <summary>出たメッセージの文言</summary>
    Private ReadOnly _Messages As New List(Of String)

    ''' <summary>
    ''' The constructor sets the globals of a logged-in homeroom teacher: teacher T01, class T01C01,
    ''' grade 3, term 1, subject 3. It points every path into the temporary folder and starts the
    ''' timer, so dialogs are answered from the first screen onward.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        ComShare.GL.clsGlobal.G_ShowMessage = True
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' Excel output reads from an "Excel" folder beside the test binaries. The workbook tests
        ' expect the screens to copy their template workbooks from there.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ' The timer polls every 100 ms. That is often enough that a blocked ShowDialog is answered
        ' quickly.
        _Watch.Interval = 100
        AddHandler _Watch.Tick, Sub() AnswerDialogs()
        _Watch.Start()
    End Sub

    ''' <summary>
    ''' The timer is disposed first so that no tick runs against a folder that is being removed. The
    ''' shared G_DB connection is closed before the delete, because an open database file would
    ''' block Directory.Delete on Windows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>メッセージには _Yes で答え、ほかの子画面には _Dialogs の手順を行う。</summary>
    Private Sub AnswerDialogs()
        ' The open forms are copied with ToList, because answering can close forms and so change
        ' Application.OpenForms while it is being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Forms that are already answered, hidden or modeless are skipped. The screen under
            ' test is opened with Show, so it is modeless and never picked up here.
            If _Answered.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            ' A message box is recognised by its form type name. Its text is read from the private
            ' msgbox_text field by reflection and kept in _Messages, so tests can assert on the
            ' exact wording.
            If f.GetType().Name = "MessageBoxForm" Then
                _Answered.Add(f)
                _Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                ' The affirmative button is picked either by its DialogResult (Yes or OK) or by
                ' its caption. This covers both message boxes with Yes/No buttons and those with
                ' only OK.
                Dim yes As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes OrElse b.DialogResult = DialogResult.OK OrElse b.Text = "Yes" OrElse b.Text = "OK")
                If _Yes AndAlso yes IsNot Nothing Then
                    ' The click is queued with BeginInvoke so that it runs after this tick
                    ' returns, inside the message box's own loop.
                    f.BeginInvoke(New Action(AddressOf yes.PerformClick))
                Else
                    ' When _Yes is False, or when there is no affirmative button, the box is
                    ' closed instead of clicked.
                    f.Close()
                End If
            ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                _Answered.Add(f)
                AnswerFileDialog(f, _Files)
            ElseIf _Dialogs.Count > 0 Then
                _Answered.Add(f)
                Dim act As Action(Of Form) = _Dialogs.Dequeue()
                ' The action runs on the UI thread after the tick. If the action opens a further
                ' modal dialog, it blocks inside it while later ticks answer that nested dialog
                ' with the next queued action, so nested screens are handled in queue order.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 ' 子画面の中の例外は BeginInvoke に飲まれるので、記録して閉じる
                                                 _DialogErrors.Add(ex.ToString())
                                                 ' The dialog is closed after an exception so that
                                                 ' the caller's blocked ShowDialog returns and the
                                                 ' test reports the error instead of hanging.
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>
    ''' This joins the application's error log with exceptions caught inside dialog actions. As a
    ''' result, an Assert that fails inside a dialog action still makes the test's empty-log check
    ''' fail, with the exception text as its message.
    ''' </summary>
    Private Function ErrorLog() As String
        Return TestSupport.ErrorLog() & String.Join(vbCrLf, _DialogErrors)
    End Function

    ''' <summary>
    ''' 3年1組の担任 prmTeacherId（三学期制）と児童 2 人のデータベースを作り（無ければ）、ログインと同じく G_DB・G_SY・G_TC を置く。
    ''' </summary>
    Private Sub ログイン(Optional ByVal prmTeacherId As String = "T01")
        ' Both databases are created only when the fixed file does not exist yet. A second ログイン
        ' call in the same test reuses them, keeping whatever earlier screens saved.
        If Not IO.File.Exists(_FixFile) Then
            Assert.True(clsDB.CreateDataBase(_FixFile))
            Dim fix As New clsDB
            fix.Connect(_FixFile, False)
            fix.Execute(DataSql("fix.sql"), False)
            fix.DisConnect(True)

            ' The year database is built from main.sql right after the fixed one, so both exist
            ' together before any teacher rows are added.
            Assert.True(clsDB.CreateDataBase(_DBFile))
            Dim db As New clsDB
            db.Connect(_DBFile, False)
            db.Execute(DataSql("main.sql"), False)
            db.DisConnect(True)
        End If
        Dim cn As New clsDB
        cn.Connect(_DBFile, False)
        ' A teacher is added only when missing, which lets T02 be added beside T01 in the same
        ' database. For example, "T02" gets class T02C01 and pupils T020001 and T020002 with
        ' register numbers 1 and 2, while T01 gets T010001 and T010002, which the hojobo record
        ' helper uses.
        If cn.FillParams("SELECT TeacherId FROM M_SENSEI WHERE TeacherId = ?", prmTeacherId).Rows.Count = 0 Then
            Dim classId As String = prmTeacherId & "C01"
            cn.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", prmTeacherId, 2024, "山田", 0, 0)
            cn.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, classId, prmTeacherId, 1)
            For Each p As Object() In {New Object() {prmTeacherId & "0001", 1, "小野 さくら"}, New Object() {prmTeacherId & "0002", 2, "佐藤 はると"}}
                cn.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, classId, p(2), "", "1")
                cn.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", classId, classId, p(0), p(1), p(1))
            Next
        End If
        ' The setup connection is closed before the teacher data is loaded into the globals.
        cn.DisConnect(True)

        ' The globals are set after the rows exist, so 先生のデータを読む loads the teacher just created.
        ' Tests call ログイン again between screens so that the next screen reads what the previous
        ' one saved.
        ComShare.GL.clsGlobal.G_TeacherId = prmTeacherId
        ComShare.GL.clsGlobal.G_ClassId = prmTeacherId & "C01"
        先生のデータを読む(_DBFile, prmTeacherId)
    End Sub

    ''' <summary>行を選ぶ（右クリックと同じく行全体）</summary>
    Private Shared Sub SelectRow(ByVal prmSpread As ComSpread.ComSpread, ByVal prmRow As Integer)
        ' The active cell is placed on the unit-name column, and then the whole row, from column 0
        ' to the last column, is selected, as a right-click does.
        prmSpread.ActiveSheet.SetActiveCell(prmRow, COL_TangenNm)
        prmSpread.ActiveSheet.AddSelection(prmRow, 0, prmRow, prmSpread.ActiveSheet.ColumnCount - 1)
    End Sub

    ''' <summary>画面の単元の行（学期行は「学期:名前」）</summary>
    Private Shared Function GridRows(ByVal prmSpread As ComSpread.ComSpread) As String()
        Dim lst As New List(Of String)
        ' Rows start at ROW_Data1 to skip the header rows, and rows with an empty name are
        ' skipped. For example, a term row whose flag column reads "1" is returned as "学期:"
        ' followed by its name.
        For r As Integer = ROW_Data1 To prmSpread.ActiveSheet.RowCount - 1
            Dim nm As String = prmSpread.ActiveSheet.Cells(r, COL_TangenNm).Text
            If String.IsNullOrEmpty(nm) Then Continue For
            lst.Add(If(prmSpread.ActiveSheet.Cells(r, COL_GakiRowFlg).Text = "1", "学期:", "") & nm)
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>テストの設定を開き、算数の発行者・学期制・テストの次に教科書（東書 01）を選ぶ。</summary>
    Private Function テストの設定を開いて教科書を選ぶ() As PRJ_Setteikyo.F_Setteikyo
        ' Subject code 3 is set again here, so the form opens on that subject whatever an earlier
        ' step left in the global.
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        Dim frm As New PRJ_Setteikyo.F_Setteikyo()
        frm.Show()
        Application.DoEvents()
        ' The test relies on this combo change filling the grid with the chosen textbook's units.
        ' DoEvents then lets any queued UI work run before the log is checked.
        Find(Of ComControl.ComClassicComboBox)(frm, "cmbJunkyoCd").SelectedValue = "01"
        Application.DoEvents()
        ' Passing ErrorLog() as the message puts the logged error text into the failure output.
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        Return frm
    End Function

    ''' <summary>
    ''' テストの設定：教科書を選ぶとテストの単元が学期ごとに並び、閉じると採用・単元・観点が保存され、開き直すと保存した設定が出る
    ''' </summary>
    <Fact>
    Public Sub テストの設定は選んだ教科書の単元を保存し開き直すと保存した設定を出す()
        ログイン()
        ' Using disposes the form even when an assertion inside the block fails.
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' The expected list has 13 rows: 10 units and 3 term rows. Each term row comes after
            ' the last unit of its term.
            Assert.Equal({"かけ算", "時こくと時間のもとめ方", "わり算", "たし算とひき算の筆算", "学期:▲1学期",
                          "あまりのあるわり算", "大きい数のしくみ", "円と球", "学期:▲2学期",
                          "小数", "分数", "三角形と角", "学期:▲3学期"}, GridRows(fp))
            ' Closing the screen is what writes the adoption, units and viewpoints that are
            ' checked below.
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' Each expected string is the selected columns joined with "|". There is one adoption row
        ' per term.
        Assert.Equal({"1|01303010101", "2|01303010201", "3|01303010301"},
                     Rows(_DBFile, "SELECT Gaki, TestCd FROM M_SAIYO WHERE TeacherId = 'T01' AND SubjectCd = 3 ORDER BY Gaki").ToArray())
        ' Sort restarts within each term. 3030104 is the 4th unit of term 1, and 3030105 is the
        ' 1st unit of term 2.
        Assert.Equal({"1|3030101|かけ算|1", "1|3030104|たし算とひき算の筆算|4", "2|3030105|あまりのあるわり算|1", "3|3030110|三角形と角|3"},
                     Rows(_DBFile, "SELECT Gaki, TangenCd, TangenNm, Sort FROM M_TANGEN WHERE TeacherId = 'T01' AND TangenCd IN ('3030101', '3030104', '3030105', '3030110') ORDER BY TangenCd").ToArray())
        ' The first unit has two viewpoint rows in input order, each with an allotment of 50.
        Assert.Equal({"1|11|11|50", "2|12|12|50"},
                     Rows(_DBFile, "SELECT Nyujun, KantenCd, RyoikiCd, Haiten FROM M_KANTEN WHERE TeacherId = 'T01' AND TangenCd = '3030101' ORDER BY Nyujun").ToArray())

        ログイン()
        Using frm As New PRJ_Setteikyo.F_Setteikyo()
            frm.Show()
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The textbook combo is restored to the saved value "01".
            Assert.Equal("01", CStr(Find(Of ComControl.ComClassicComboBox)(frm, "cmbJunkyoCd").SelectedValue))
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            Assert.Equal(13, GridRows(fp).Length)
            Assert.Equal("かけ算", fp.ActiveSheet.Cells(ROW_Data1, COL_TangenNm).Text)
            ' The first unit's first allotment cell shows 50, matching its first M_KANTEN row.
            Assert.Equal("50", fp.ActiveSheet.Cells(ROW_Data1, COL_Haiten1).Text)
        End Using
    End Sub

    ''' <summary>
    ''' テストの重み：プレテストの重みをチェックして率を入れると、プレテストの単元の重みがその率になり、採用と単元に保存される
    ''' </summary>
    <Fact>
    Public Sub プレテストの重みはプレテストの単元の重みになり保存される()
        ログイン()
        ' 1学期のテストにプレテストがあり、「わり算」がプレテストの単元（区分 P）
        Dim fix As New clsDB
        ' The fixed masters are patched before the form is opened, so that choosing the textbook
        ' reads an adoption with a pretest flag and a unit whose kind is P.
        fix.Connect(_FixFile, False)
        fix.ExecuteParams("UPDATE S_TEST SET PTestFlg = 1 WHERE TestCd = ?", "01303010101")
        fix.ExecuteParams("UPDATE S_TANGEN SET TangenKbn = ? WHERE TangenCd = ?", CInt(ComShare.CS.clsCst.単元区分.P), "3030103")
        fix.DisConnect(True)

        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            Dim chk As ComControl.ComCheckBox = Find(Of ComControl.ComCheckBox)(frm, "chkPOmomiFlg")
            ' The weight checkbox is expected to be visible once the chosen test has a pretest.
            Assert.True(chk.Visible)
            ' The rate is entered before the box is ticked, so the value 80 is already in place
            ' when the tick is handled.
            Find(Of ComControl.ComNumber)(frm, "txtPOmomiRitsu").Value = 80
            chk.Checked = True
            Application.DoEvents()
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Only the third row, the pretest unit 3030103, changes to 80. The two ordinary units
            ' keep 100.
            Assert.Equal({"100", "100", "80"}, {fp.ActiveSheet.Cells(ROW_Data1, COL_OmomiRitsu).Text, fp.ActiveSheet.Cells(ROW_Data1 + 1, COL_OmomiRitsu).Text, fp.ActiveSheet.Cells(ROW_Data1 + 2, COL_OmomiRitsu).Text})
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' The term 1 adoption row stores the flag 1 and the rate 80.
        Assert.Equal({"1|1|80"}, Rows(_DBFile, "SELECT Gaki, POmomiFlg, POmomiRitsu FROM M_SAIYO WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1").ToArray())
        Assert.Equal({"3030102|100", "3030103|80"}, Rows(_DBFile, "SELECT TangenCd, Omomiritsu FROM M_TANGEN WHERE TeacherId = 'T01' AND TangenCd IN ('3030102', '3030103') ORDER BY TangenCd").ToArray())
    End Sub

    ''' <summary>
    ''' 単元の一覧の編集：新しい単元を挿入して名前と観点・配点を入れ、下へ動かして学期行を越えると、次の学期の自作単元として保存される
    ''' </summary>
    <Fact>
    Public Sub 挿入した自作単元は動かした先の学期の単元として保存される()
        ログイン()
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' 1学期の最後の単元（たし算とひき算の筆算）の上に入れる
            SelectRow(fp, ROW_Data1 + 3)
            ' The insert menu item is private, so it is fetched by reflection. PerformClick runs
            ' the same handler as the context menu.
            CType(frm.GetType().GetField("_tsmTInsert", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), ToolStripMenuItem).PerformClick()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            fp.ActiveSheet.Cells(ROW_Data1 + 3, COL_TangenNm).Text = "かさ"
            ' The viewpoint cell takes the string form of GetKanten(11, 11), the same code used
            ' for the viewpoint rows checked at the end.
            fp.ActiveSheet.Cells(ROW_Data1 + 3, COL_TangenNm + 1).Value = ComShare.clsUtil.GetKanten(11, 11).ToString()
            fp.ActiveSheet.Cells(ROW_Data1 + 3, COL_Haiten1).Text = "30"
            ' The entered allotment is 30 and the A threshold is 24. Both should reach M_KANTEN
            ' unchanged.
            fp.ActiveSheet.Cells(ROW_Data1 + 3, COL_HyokaA1).Text = "24"
            ' 2 回下へ：「たし算とひき算の筆算」と1学期の学期行を越えて2学期の最初へ
            For i As Integer = 1 To 2
                SelectRow(fp, ROW_Data1 + 2 + i)
                ClickButton(frm, "btnDown")
            Next
            ' Only the first seven rows are compared. They show the new unit right after the term
            ' 1 row.
            Assert.Equal({"かけ算", "時こくと時間のもとめ方", "わり算", "たし算とひき算の筆算", "学期:▲1学期", "かさ", "あまりのあるわり算"}, GridRows(fp).Take(7).ToArray())
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using

        ' The moved unit is saved in term 2 as a self-made unit (JisakuFlg 1) at Sort 1, which
        ' pushes the former first unit of term 2 to Sort 2.
        Assert.Equal({"2|かさ|1|1", "2|あまりのあるわり算|0|2"},
                     Rows(_DBFile, "SELECT Gaki, TangenNm, JisakuFlg, Sort FROM M_TANGEN WHERE TeacherId = 'T01' AND Gaki = 2 AND Sort <= 2 ORDER BY Sort").ToArray())
        ' Its viewpoint row follows the unit into term 2 and keeps the entered 30 and 24.
        Assert.Equal({"2|11|11|30|24"},
                     Rows(_DBFile, "SELECT K.Gaki, K.KantenCd, K.RyoikiCd, K.Haiten, K.HyokaA FROM M_KANTEN K JOIN M_TANGEN T ON T.TeacherId = K.TeacherId AND T.TangenCd = K.TangenCd WHERE T.TeacherId = 'T01' AND T.TangenNm = 'かさ'").ToArray())
    End Sub

    ''' <summary>
    ''' テストの設定の補助簿の項目：閉じると、学期の最初の単元を含むどの単元にもテストの態度評価・発言・ノートの項目が置かれ、単元のない項目はできない
    ''' </summary>
    <Fact>
    Public Sub テストの設定は単元ごとに補助簿の既定の項目を置く()
        テストの設定を済ませる()
        ' Every unit gets three default items numbered 1 to 3. The first unit is shown as a
        ' sample.
        Assert.Equal({"1|テストの態度評価", "2|発言", "3|ノート"},
                     Rows(_DBFile, "SELECT RenNo, Komoku FROM M_TANGEN_HOJO WHERE TeacherId = 'T01' AND TangenCd = '3030101' ORDER BY RenNo").ToArray())
        ' There are 10 units with 3 items each, so 30 rows. The sum of TangenCd = '' counts rows
        ' with no unit and must be 0.
        Assert.Equal({"10|30|0"}, Rows(_DBFile, "SELECT COUNT(DISTINCT TangenCd), COUNT(*), SUM(TangenCd = '') FROM M_TANGEN_HOJO WHERE TeacherId = 'T01'").ToArray())
    End Sub

    ''' <summary>
    ''' 設定の書き出し・読み込み：テストの設定を .db に書き出し、設定のない先生に読み込むと同じ採用と単元になる
    ''' </summary>
    <Fact>
    Public Sub テストの設定を書き出して別の先生に読み込むと同じ設定になる()
        ログイン()
        ' Opening and closing the screen saves T01's settings, which are then exported.
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            ClickButton(frm, "btnClose")
        End Using

        ' This path is the answer given to the export's file dialog.
        Dim file As String = Path.Combine(_Dir, "export.db")
        ログイン()
        Using frm As New PRJ_Setteikyo.F_Setteikyo()
            frm.Show()
            Application.DoEvents()
            ' The file name and the dialog action are both queued before the click. The read/write
            ' dialog takes the action, and the file dialog it opens takes the name.
            _Files.Enqueue(file)
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of RadioButton)(f, "rdbWrite").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)
            ' The click blocks until the queued dialogs have been answered and closed.
            ClickButton(frm, "btnFncRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.True(IO.File.Exists(file))

        ログイン("T02")
        Using frm As New PRJ_Setteikyo.F_Setteikyo()
            frm.Show()
            Application.DoEvents()
            _Files.Enqueue(file)
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnFncRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' After the import, the grid shows the same 13 rows as T01's.
            Assert.Equal(13, GridRows(fp).Length)
        End Using

        ' The adoptions and units of both teachers are compared as ordered row lists.
        Assert.Equal(Rows(_DBFile, "SELECT Gaki, SubjectCd, TestCd FROM M_SAIYO WHERE TeacherId = 'T01' ORDER BY SubjectCd, Gaki").ToArray(),
                     Rows(_DBFile, "SELECT Gaki, SubjectCd, TestCd FROM M_SAIYO WHERE TeacherId = 'T02' ORDER BY SubjectCd, Gaki").ToArray())
        Assert.Equal(Rows(_DBFile, "SELECT Gaki, TangenCd, TangenNm, Sort FROM M_TANGEN WHERE TeacherId = 'T01' ORDER BY TangenCd").ToArray(),
                     Rows(_DBFile, "SELECT Gaki, TangenCd, TangenNm, Sort FROM M_TANGEN WHERE TeacherId = 'T02' ORDER BY TangenCd").ToArray())
        ' The count of 10 ensures that the equal comparison above is not between two empty lists.
        Assert.Equal(10, Rows(_DBFile, "SELECT TangenCd FROM M_TANGEN WHERE TeacherId = 'T02'").ToArray().Length)
    End Sub

    ''' <summary>
    ''' 設定の読み込み：ほかの学年で書き出したファイルは読み込まず、学年が違うことを欠けのない文で知らせる
    ''' </summary>
    <Fact>
    Public Sub ほかの学年で書き出した設定は読み込まず学年の違いを知らせる()
        ログイン()
        ' A hand-made export file holds only the export header table. Its grade is 4 while the
        ' logged-in grade is 3, so the read must be refused.
        Dim file As String = Path.Combine(_Dir, "nen4.db")
        Assert.True(clsDB.CreateDataBase(file))
        Execute(file, "CREATE TABLE M_EXPORT_TEST (Nendo INTEGER, Nen INTEGER, CreateDateTime TEXT)")
        Execute(file, "INSERT INTO M_EXPORT_TEST VALUES (?, ?, ?)", 2024, 4, "日付:07/01 時刻:10:00")
        Using frm As New PRJ_Setteikyo.F_Setteikyo()
            frm.Show()
            Application.DoEvents()
            _Files.Enqueue(file)
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ClickButton(f, "btnOK")
                                 ' The action also clicks close, so the read/write dialog does not
                                 ' stay open after the refused read.
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnFncRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Exactly one message must appear, and it must have this complete wording.
        Assert.Equal({"書き出した学年と現在の学年が異なります。読み込みできません。"}, _Messages.ToArray())
    End Sub

    ''' <summary>テストの設定（算数の教科書）を開いて閉じ、ログインし直す</summary>
    Private Sub テストの設定を済ませる()
        ログイン()
        ' Closing the screen saves the textbook's settings. The login that follows lets later
        ' screens read them.
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            ClickButton(frm, "btnClose")
        End Using
        ログイン()
    End Sub

    ''' <summary>テストの設定を済ませ、かけ算（3030101）の観点 11 に補助簿の項目「ノート」と 2 人の記録（A と B）を置く</summary>
    Private Sub 補助簿の記録を置く()
        テストの設定を済ませる()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Adds item 4, "ノート", on viewpoint 11 after the three default items, so it gets its own
        ' column in the lists.
        db.ExecuteParams("INSERT INTO M_TANGEN_HOJO (TeacherId, Nendo, Nen, SubjectCd, TangenCd, RenNo, KantenCd, RyoikiCd, KantenNm, Komoku, UseTest, Sort, Gengo) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                         "T01", 2024, 3, 3, "3030101", 4, 11, 11, "", "ノート", 0, 4, 0)
        ' The pupil ids match the ones ログイン creates for T01. Each gets a mark with a null score: A
        ' for the first pupil and B for the second.
        For Each p As Object() In {New Object() {"T010001", "A"}, New Object() {"T010002", "B"}}
            db.ExecuteParams("INSERT INTO D_TOKUTEN_HOJO (JidoId, Nendo, SubjectCd, TangenCd, KantenCd, RyoikiCd, RenNo, Hyoka, Tokuten) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                             p(0), 2024, 3, "3030101", 11, 11, 4, p(1), DBNull.Value)
        Next
        db.DisConnect(True)
        ログイン()
    End Sub

    ''' <summary>シートの児童の行（名前と、見出し行 prmHeaderRow が prmKomoku の列の値）</summary>
    Private Shared Function SheetRows(ByVal prmSheet As FarPoint.Win.Spread.SheetView, ByVal prmHeaderRow As Integer, ByVal prmKomoku As String, ByVal prmFirstRow As Integer) As String()
        ' The first column whose header row holds prmKomoku is used, and First throws when there
        ' is none. The pupil name is read from column 1, and rows with an empty name are skipped.
        Dim col As Integer = Enumerable.Range(0, prmSheet.ColumnCount).First(Function(c) prmSheet.Cells(prmHeaderRow, c).Text = prmKomoku)
        Dim lst As New List(Of String)
        For r As Integer = prmFirstRow To prmSheet.RowCount - 1
            If String.IsNullOrEmpty(prmSheet.Cells(r, 1).Text) Then Continue For
            lst.Add(prmSheet.Cells(r, 1).Text & ":" & prmSheet.Cells(r, col).Text)
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' 補助簿入力：メニューと同じく補助簿を開き、観点別の一覧を選ぶと、児童ごとに補助簿の項目の記録が出る
    ''' </summary>
    <Fact>
    Public Sub 補助簿の観点別一覧は児童ごとに項目の記録を出す()
        補助簿の記録を置く()
        ' The result is captured inside the dialog action, because the list sheet exists only
        ' while that dialog is open.
        Dim shown As String() = Nothing
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            ' MenuNo is set before Show, as the menu does.
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(f, "FpSpread1")
                                 ' The header row is row 2 and pupil rows start at row 4.
                                 shown = SheetRows(fp.ActiveSheet, 2, "ノート", 4)
                                 ClickButton(f, "btnClose")
                             End Sub)
            ' This opens the viewpoint list modally. The queued action reads it and closes it.
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.Equal({"小野 さくら:A", "佐藤 はると:B"}, shown)
    End Sub

    ''' <summary>
    ''' 補助簿一覧【単元別】の Excel 出力：単元別の一覧を開いて Excel を押すと、ブックに児童ごとの項目の記録が書かれる
    ''' </summary>
    <Fact>
    Public Sub 補助簿の単元別一覧はExcelに児童ごとの記録を書き出す()
        補助簿の記録を置く()
        ' This path answers the save dialog that the Excel button opens.
        Dim file As String = Path.Combine(_Dir, "hojobo.xlsx")
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Files.Enqueue(file)
            ' The list dialog takes this action. Its Excel button opens the save dialog, which
            ' takes the queued file name.
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnExcel")
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSheet2")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Using wb As New ClosedXML.Excel.XLWorkbook(file)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            ' Columns are 1-based in ClosedXML. The header row 4 is searched from column 3 over 40
            ' columns, and pupils are expected on rows 6 and 7 with their names in column 2.
            Dim col As Integer = Enumerable.Range(3, 40).First(Function(c) ws.Cell(4, c).GetString() = "ノート")
            Assert.Equal({"小野 さくら:A", "佐藤 はると:B"}, {6, 7}.Select(Function(r) ws.Cell(r, 2).GetString() & ":" & ws.Cell(r, col).GetString()).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' 補助簿の評価基準の設定（補助簿の設定の「評価項目設定」）の Excel：保存先のブック（雛形の写し）に、画面の観点ごとの
    ''' A・B の到達率が教科の順（国語・社会・算数…）のかたまりで、雛形の教科名と見出しの下に書かれる
    ''' </summary>
    <Fact>
    Public Sub 補助簿の評価基準の設定はExcelに観点ごとの到達率を書く()
        テストの設定を済ませる()
        '算数の補助簿の評価基準（1学期の知識・技能だけ A85・B45、ほかは A80・B40）
        Execute(_DBFile, "DELETE FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND SubjectCd = 3 AND TestKbn = 2")
        ' Four terms times three viewpoints gives 12 rows. Only term 1 with viewpoint 11 gets 85
        ' and 45. The old rows of this kind were deleted just before, so no duplicates remain.
        For Each gaki As Integer In {1, 2, 3, 9}
            For Each kanten As Integer In {11, 12, 13}
                Dim first As Boolean = gaki = 1 AndAlso kanten = 11
                Execute(_DBFile, "INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('T01', 2024, 3, ?, 3, ?, 2, ?, ?, 1, 0.5)",
                        gaki, kanten, If(first, 85, 80), If(first, 45, 40))
            Next
        Next
        ログイン()
        ' This path answers the save dialog of the criteria screen's Excel button.
        Dim file As String = Path.Combine(_Dir, "hyokakijun_hojo.xlsx")
        Dim shown As String() = Nothing
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Files.Enqueue(file)
            ' The settings dialog takes the first action. Its click on btnHyoka blocks while the
            ' criteria screen is open, and later ticks give that nested screen the second action.
            ' Only after that does the first action go on to its own close.
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnHyoka")
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(Sub(f)
                                 Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(f, "FpSpread1").ActiveSheet
                                 '算数（今の教科）の知識・技能：1学期の A・B
                                 shown = {sheet.Cells(2, 1).Text, sheet.Cells(2, 2).Text}
                                 ClickButton(f, "btnExcel")
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSetteiHojobo")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.Equal({"85", "45"}, shown)
        Using wb As New ClosedXML.Excel.XLWorkbook(file)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
            '3 つめのかたまり（算数）の知識・技能の行
            Dim r As Integer = ws.Column(1).CellsUsed().Where(Function(c) c.GetString() = "知識・技能").ElementAt(2).Address.RowNumber
            Assert.Equal(shown, {ws.Cell(r, 2).GetString(), ws.Cell(r, 3).GetString()})
            ' かたまりの頭（雛形）：教科名と、値の列の見出し
            Assert.Equal({"算数", "A（%以上）", "B（%以上）"}, {ws.Cell(r - 2, 1).GetString(), ws.Cell(r - 1, 2).GetString(), ws.Cell(r - 1, 3).GetString()})
        End Using
    End Sub

    ''' <summary>
    ''' 補助簿の設定：一覧から設定を開き、A・B・C の素点とテスト・補助簿の重みを変えて閉じると、採用と採用観点に保存される
    ''' </summary>
    <Fact>
    Public Sub 補助簿の設定は素点と重みを採用に保存する()
        補助簿の記録を置く()
        ' Two nested dialogs: the viewpoint list opens the hojobo settings, which get the second
        ' action.
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnSetteiHojobo")
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(Sub(f)
                                 ' The settings dialog starts with 5 points for A.
                                 Assert.Equal(5, CInt(Find(Of ComControl.ComNumber)(f, "numA").Value))
                                 Find(Of ComControl.ComNumber)(f, "numA").Value = 6
                                 Find(Of ComControl.ComNumber)(f, "numB").Value = 4
                                 Find(Of ComControl.ComNumber)(f, "txtTest1").Value = 2
                                 Find(Of ComControl.ComNumber)(f, "txtHojo1").Value = 1
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Only A and B changed, so C stays 1 and the full mark stays 100.
        Assert.Equal({"1|6|4|1|100"}, Rows(_DBFile, "SELECT Gaki, KanA, KanB, KanC, Manten FROM M_SAIYO WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1").ToArray())
        ' The weights land on viewpoint 11's TestKbn 2 row for term 1.
        Assert.Equal({"11|2|1"}, Rows(_DBFile, "SELECT KantenCd, TestOmomi, HojoOmomi FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1 AND TestKbn = 2 AND KantenCd = 11").ToArray())
    End Sub

    ''' <summary>
    ''' 道徳の設定：教科書と学期制を選ぶと、固定DBの年間の教材が学期ごとの並びで先生の教材として保存され、一覧に出る
    ''' </summary>
    <Fact>
    Public Sub 道徳の設定は選んだ教科書と学期制の教材を学期ごとに保存する()
        ログイン()
        ' Index 0 picks the first textbook and the first term system. The same indexes are used by
        ' the other moral-education tests.
        Using frm As New PRJ_SetteiDotoku.F_SetteiDotoku
            frm.Show()
            Application.DoEvents()
            Find(Of ComboBox)(frm, "cmbMakerCd").SelectedIndex = 0
            Find(Of ComboBox)(frm, "cmbGakisei").SelectedIndex = 0
            Application.DoEvents()
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Cell (2, 2) is the first lesson of the list.
            Assert.Equal("第1回", fp.ActiveSheet.Cells(2, 2).Text)
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Lessons are numbered within each term. The 35th lesson lands in term 3 at position 9.
        Assert.Equal({"1|1|第1回", "1|2|第2回", "3|9|第35回"},
                     Rows(_DBFile, "SELECT Gaki, SortNo, KyozaiNm FROM M_DOTOKU_TANGEN WHERE TeacherId = 'T01' AND KyozaiCd IN ('030101', '030102', '030135') ORDER BY KyozaiCd").ToArray())
        ' A single adoption row records the chosen textbook code and the term system.
        Assert.Equal({"0301|3"}, Rows(_DBFile, "SELECT DotokuCd, GakiSei FROM M_DOTOKU_SAIYO WHERE TeacherId = 'T01'").ToArray())
    End Sub

    ''' <summary>
    ''' 補助簿の設定の前学期の引き継ぎ：2学期の設定で「前学期を貼り付け」を押して閉じると、1学期のテストと補助簿の重みが2学期に保存される
    ''' </summary>
    <Fact>
    Public Sub 補助簿の設定は前学期の重みを引き継ぐ()
        補助簿の記録を置く()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Term 1 weights for viewpoint 11 are test 3 and hojobo 1.5. These are what the paste must
        ' copy.
        db.ExecuteParams("INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('T01', 2024, 3, 1, 3, 11, 2, 80, 50, 3, 1.5)")
        db.DisConnect(True)
        ログイン()
        ' G_Gaki is set after the login, so the screens open on term 2 while term 1 holds the
        ' weights to copy.
        ComShare.GL.clsGlobal.G_Gaki = 2
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnSetteiHojobo")
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnZengaki")
                                 ' Right after the paste, the hojobo weight field shows term 1's
                                 ' 1.5.
                                 Assert.Equal("1.5", Find(Of ComControl.ComNumber)(f, "txtHojo1").Text)
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Closing saves the copied weights into term 2's row.
        Assert.Equal({"2|3|1.5"}, Rows(_DBFile, "SELECT Gaki, TestOmomi, HojoOmomi FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 2 AND TestKbn = 2 AND KantenCd = 11").ToArray())
    End Sub

    ''' <summary>補助簿を開き、観点別の一覧から補助簿の設定、そこから設定の書き出し・読み込みを開いて prmHozon を行う</summary>
    Private Sub 補助簿の設定の書き出し読み込み(ByVal prmHozon As Action(Of Form))
        ' This helper opens three nested dialogs in queue order: the viewpoint list, the hojobo
        ' settings, then the read/write dialog, which runs prmHozon. The caller must queue the
        ' file name first.
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnSetteiHojobo")
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(Sub(f)
                                 ClickButton(f, "btnReadWrite")
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(prmHozon)
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>
    ''' 補助簿の設定の書き出し・読み込み：設定を .db に書き出し、テストの設定だけの別の先生に読み込むと同じ素点（A・B・C の点）になる
    ''' </summary>
    <Fact>
    Public Sub 補助簿の設定を書き出して別の先生に読み込むと同じ素点になる()
        補助簿の記録を置く()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Changing A and B to 7 and 4 gives the export values that are different from the 5 points
        ' the settings otherwise start with.
        db.ExecuteParams("UPDATE M_SAIYO SET KanA = ?, KanB = ? WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1", 7, 4)
        db.DisConnect(True)
        ログイン()
        Dim file As String = Path.Combine(_Dir, "hojobo.db")
        _Files.Enqueue(file)
        補助簿の設定の書き出し読み込み(Sub(f)
                                 Find(Of RadioButton)(f, "rdbWrite").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)
        Assert.True(IO.File.Exists(file))

        ログイン("T02")
        ' T02 first needs its own test settings, because the hojobo import is read into a teacher
        ' that already has units.
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            ClickButton(frm, "btnClose")
        End Using
        ログイン("T02")
        _Files.Enqueue(file)
        補助簿の設定の書き出し読み込み(Sub(f)
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ' All four parts are ticked, so the points are read along with
                                 ' the items, criteria and weights.
                                 For Each chk As String In {"chkHyokakomoku", "chkHyokakijun", "chkOmomi", "chkSoten"}
                                     Find(Of CheckBox)(f, chk).Checked = True
                                 Next
                                 ClickButton(f, "btnOK")
                             End Sub)
        ' T02's term 1 adoption carries T01's 7 and 4.
        Assert.Equal({"1|7|4"}, Rows(_DBFile, "SELECT Gaki, KanA, KanB FROM M_SAIYO WHERE TeacherId = 'T02' AND SubjectCd = 3 AND Gaki = 1").ToArray())
    End Sub

    ''' <summary>
    ''' 補助簿の設定の読み込みで評価基準だけを選ぶと、読み込みを終えた時に読んだ基準（A・B の率）が採用観点に保存されている
    ''' </summary>
    <Fact>
    Public Sub 補助簿の設定の評価基準だけを読み込むと基準が保存される()
        テストの設定を済ませる()
        ' The old row is deleted before the insert, so viewpoint 11 has exactly one criteria row,
        ' with rates 85 and 45.
        Execute(_DBFile, "DELETE FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1 AND TestKbn = 2 AND KantenCd = 11")
        Execute(_DBFile, "INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('T01', 2024, 3, 1, 3, 11, 2, 85, 45, 1, 0.5)")
        ログイン()
        Dim file As String = Path.Combine(_Dir, "hojobo.db")
        _Files.Enqueue(file)
        補助簿の設定の書き出し読み込み(Sub(f)
                                 Find(Of RadioButton)(f, "rdbWrite").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)

        ログイン("T02")
        Using frm As PRJ_Setteikyo.F_Setteikyo = テストの設定を開いて教科書を選ぶ()
            ClickButton(frm, "btnClose")
        End Using
        ログイン("T02")
        _Files.Enqueue(file)
        ' Filled inside the dialog action, so the saved rows are read right after OK and before
        ' the read/write dialog closes.
        Dim saved As String() = Nothing
        補助簿の設定の書き出し読み込み(Sub(f)
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ' Unticking the other three parts leaves only the evaluation
                                 ' criteria to be read.
                                 For Each chk As String In {"chkHyokakomoku", "chkOmomi", "chkSoten"}
                                     Find(Of CheckBox)(f, chk).Checked = False
                                 Next
                                 ClickButton(f, "btnOK")
                                 saved = Rows(_DBFile, "SELECT RitsuA, RitsuB FROM M_SAIYO_KANTEN WHERE TeacherId = 'T02' AND SubjectCd = 3 AND Gaki = 1 AND TestKbn = 2 AND KantenCd = 11").ToArray()
                             End Sub)
        Assert.Equal({"85|45"}, saved)
    End Sub

    ''' <summary>
    ''' 補助簿の観点別一覧：入力が記号の教科では、前に数値の表示を選んでいても記号で出し、単元の補助簿の「合計」の列の下に A・B・C の人数を出す
    ''' </summary>
    <Fact>
    Public Sub 補助簿の観点別一覧は記号の教科なら数値の表示を選んでいても合計のABCの人数を出す()
        補助簿の記録を置く()
        ' This stores an earlier display choice for the list form. The test expects the symbol
        ' subject to override it.
        Execute(_DBFile, "INSERT INTO M_PRINT_DEFAULT (TeacherId, Nendo, Title, S12) VALUES ('T01', 2024, 'F_HojoboSheet13', '2')")
        ログイン()
        Dim shown As String() = Nothing
        Dim footer As String() = Nothing
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(f, "FpSpread1").ActiveSheet
                                 ' 観点（知識・技能）の単元の補助簿の「合計」の列
                                 Dim col As Integer = Enumerable.Range(0, sheet.ColumnCount).First(Function(c) sheet.Cells(1, c).Text = "合計" AndAlso sheet.Cells(2, c).Text = "補助簿")
                                 shown = Enumerable.Range(4, 2).Select(Function(r) sheet.Cells(r, 1).Text & ":" & sheet.Cells(r, col).Text).ToArray()
                                 ' The last three rows hold the A, B and C counts under that
                                 ' column.
                                 footer = Enumerable.Range(sheet.RowCount - 3, 3).Select(Function(r) sheet.Cells(r, col).Text).ToArray()
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Both pupils show a symbol in the total column, not a number.
        Assert.Equal({"小野 さくら:A", "佐藤 はると:A"}, shown)
        ' Both pupils count as A, so the counts read 2, 0 and 0.
        Assert.Equal({"2", "0", "0"}, footer)
    End Sub

    ''' <summary>
    ''' 補助簿の A・B・C：単元の「補助簿」の列は項目の記号を素点にした合計を基準（素点 A × 率）で判定し、設定で B・C の素点を上げると判定が上がる
    ''' </summary>
    <Fact>
    Public Sub 補助簿の判定は設定した素点と基準の率で決まる()
        補助簿の記録を置く()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' 観点 11 の基準は A が 80%・B が 50%。項目「発表」を足し、記録は 1 人目 A・C、2 人目 B・C
        db.ExecuteParams("INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('T01', 2024, 3, 1, 3, 11, 2, 80, 50, 1, 0.5)")
        ' Item 5, "発表", is added for the same unit and viewpoint, and both pupils get C on it.
        db.ExecuteParams("INSERT INTO M_TANGEN_HOJO (TeacherId, Nendo, Nen, SubjectCd, TangenCd, RenNo, KantenCd, RyoikiCd, KantenNm, Komoku, UseTest, Sort, Gengo) VALUES ('T01', 2024, 3, 3, '3030101', 5, 11, 11, '', '発表', 0, 5, 0)")
        For Each p As Object() In {New Object() {"T010001", "C"}, New Object() {"T010002", "C"}}
            db.ExecuteParams("INSERT INTO D_TOKUTEN_HOJO (JidoId, Nendo, SubjectCd, TangenCd, KantenCd, RyoikiCd, RenNo, Hyoka, Tokuten) VALUES (?, 2024, 3, '3030101', 11, 11, 5, ?, NULL)", p(0), p(1))
        Next
        db.DisConnect(True)
        ログイン()
        Dim before As String() = Nothing
        Dim after As String() = Nothing
        Using frm As New PRJ_HojoboInput.F_HOJOBO
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
            frm.Show()
            Application.DoEvents()
            _Dialogs.Enqueue(Sub(f)
                                 Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(f, "FpSpread1")
                                 ' The same list is read twice. The second read happens after the
                                 ' nested settings dialog (the next queued action) has changed the
                                 ' points and closed.
                                 before = SheetRows(fp.ActiveSheet, 2, "補助簿", 4)
                                 ClickButton(f, "btnSetteiHojobo")
                                 after = SheetRows(fp.ActiveSheet, 2, "補助簿", 4)
                                 ClickButton(f, "btnClose")
                             End Sub)
            _Dialogs.Enqueue(Sub(f)
                                 ' Raising B to 4 and C to 3 changes the totals that are judged
                                 ' against the criteria.
                                 Find(Of ComControl.ComNumber)(f, "numB").Value = 4
                                 Find(Of ComControl.ComNumber)(f, "numC").Value = 3
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSheet1")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' 5+1=6 点は B（A は 8 点・B は 5 点から）、3+1=4 点は C。素点を B 4・C 3 にすると 8 点で A、7 点で B
        Assert.Equal({"小野 さくら:B", "佐藤 はると:C"}, before)
        Assert.Equal({"小野 さくら:A", "佐藤 はると:B"}, after)
    End Sub

    ''' <summary>メニューと同じく補助簿入力を開く（1学期・算数の最初の単元「かけ算」の項目が出る）</summary>
    Private Function 補助簿入力を開く() As PRJ_HojoboInput.F_HOJOBO
        ' The form is returned still open. Callers dispose it through Using.
        Dim frm As New PRJ_HojoboInput.F_HOJOBO
        frm.MenuNo = ComShare.CS.clsCst.メニューNO._3_補助簿
        frm.Show()
        Application.DoEvents()
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        Return frm
    End Function

    ''' <summary>補助簿入力の表：見出しの項目（列 2 から）と、児童の行（名前:評価,…）</summary>
    Private Shared Function 補助簿入力の表(ByVal prmForm As Form) As String()
        Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(prmForm, "FpSpread1").ActiveSheet
        ' Columns start at 2. Row 1 holds the item headers, and every row from 2 on is a pupil row
        ' of the form "name:marks".
        Dim cols As IEnumerable(Of Integer) = Enumerable.Range(2, sheet.ColumnCount - 2)
        Dim lst As New List(Of String) From {String.Join(",", cols.Select(Function(c) sheet.Cells(1, c).Text))}
        For r As Integer = 2 To sheet.RowCount - 1
            lst.Add(sheet.Cells(r, 1).Text & ":" & String.Join(",", cols.Select(Function(c) sheet.Cells(r, c).Text)))
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' 補助簿入力：単元の項目（テストの態度評価を除く）の列に児童ごとの評価を打ち込んで上書きすると、補助簿の得点に保存され、開き直すと出る。
    ''' 発言・ノートの観点（態度の 51・52）は観点の欄と見出しに名前で出る
    ''' </summary>
    <Fact>
    Public Sub 補助簿入力は児童ごとの項目の評価を保存する()
        テストの設定を済ませる()
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' Row 2 is the first pupil and column 2 the first item shown, "発言". Row 3 is the
            ' second pupil and column 3 is "ノート". The test-attitude item has no column here.
            sheet.Cells(2, 2).Text = "A"
            sheet.Cells(3, 3).Text = "B"
            ' The check below expects the entries to be in D_TOKUTEN_HOJO once the form is left
            ' through btnCancel.
            ClickButton(frm, "btnCancel")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' The entries are stored with the item numbers 2 and 3 of the default items.
        Assert.Equal({"T010001|2|A", "T010002|3|B"}, Rows(_DBFile, "SELECT JidoId, RenNo, Hyoka FROM D_TOKUTEN_HOJO WHERE TangenCd = '3030101' ORDER BY JidoId").ToArray())
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            ' The reopened form shows the saved marks in the same cells.
            Assert.Equal({"発言,ノート", "小野 さくら:A,", "佐藤 はると:,B"}, 補助簿入力の表(frm))
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' Row 0 names the viewpoint of each item column.
            Assert.Equal({"粘り強さ", "自己調整"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 3).Text})
            ' The viewpoint filter lists an all-viewpoints entry followed by the two viewpoints in
            ' use.
            Assert.Equal({"全観点", "粘り強さ", "自己調整"}, Find(Of ComboBox)(frm, "cmbKanten").Items.Cast(Of Object)().Select(Function(k) k.ToString()).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' 補助簿入力の一括入力：全観点と評価 B を選ぶと、単元の項目すべてに児童全員の B が入り、登録して戻ると保存される
    ''' </summary>
    <Fact>
    Public Sub 補助簿入力の一括入力は単元の項目すべてに児童全員の評価を置く()
        テストの設定を済ませる()
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            _Dialogs.Enqueue(Sub(f)
                                 ' Index 1 is the entry that the expected table shows as B.
                                 Find(Of ComboBox)(f, "cmbHyoka").SelectedIndex = 1
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnInputAll")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Assert.Equal({"発言,ノート", "小野 さくら:B,B", "佐藤 はると:B,B"}, 補助簿入力の表(frm))
            ClickButton(frm, "btnClose")
        End Using
        ' Two pupils times two items gives 4 rows, all B.
        Assert.Equal({"4|B"}, Rows(_DBFile, "SELECT COUNT(*), GROUP_CONCAT(DISTINCT Hyoka) FROM D_TOKUTEN_HOJO WHERE TangenCd = '3030101'").ToArray())
    End Sub

    ''' <summary>
    ''' 前年度の評価項目の読込：前年度のデータベースを選び、前年度の単元に今年度の「かけ算」を合わせると、前年度の単元の項目が今年度の「かけ算」の項目になる
    ''' </summary>
    <Fact>
    Public Sub 補助簿入力は前年度の単元に合わせて評価項目を読み込む()
        テストの設定を済ませる()
        ' A previous-year database named like the current one is created in the same folder. Its
        ' unit code OLD01 differs from this year's, so the units must be matched by hand.
        Dim db As clsDB = NewDB(_Dir, "2023data.db", "main.sql")
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Sort) VALUES ('T01', 2023, 3, 1, 3, 'OLD01', 'かけ算', 0, 1)")
        db.ExecuteParams("INSERT INTO M_TANGEN_HOJO (TeacherId, Nendo, Nen, SubjectCd, TangenCd, RenNo, KantenCd, RyoikiCd, KantenNm, Komoku, UseTest, Sort, Gengo) VALUES ('T01', 2023, 3, 3, 'OLD01', 4, 11, 11, '', '音読', 0, 4, 0)")
        db.DisConnect(True)
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            _Files.Enqueue(Path.Combine(_Dir, "2023data.db"))
            _Dialogs.Enqueue(Sub(f)
                                 ' Writing this year's unit code into cell (1, 2) matches the old
                                 ' unit to "かけ算".
                                 Find(Of ComSpread.ComSpread)(f, "FpSpread1").ActiveSheet.Cells(1, 2).Value = "3030101"
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnMatchTangen")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            Assert.Equal("音読", 補助簿入力の表(frm)(0))
        End Using
        ' The item is copied into 2024 with its old number 4.
        Assert.Equal({"2024|4|音読"}, Rows(_DBFile, "SELECT Nendo, RenNo, Komoku FROM M_TANGEN_HOJO WHERE TeacherId = 'T01' AND TangenCd = '3030101'").ToArray())
    End Sub

    ''' <summary>
    ''' 補助簿の設定の単元：補助簿入力から開くとテストの設定の単元が並んで選んだ単元の項目が出て、項目を足すと単元の補助簿の項目に保存され、入力の表に列が出る。
    ''' 項目の観点には態度（13/13）も選べる
    ''' </summary>
    <Fact>
    Public Sub 補助簿の設定は単元を選んで評価項目を足す()
        テストの設定を済ませる()
        Dim tangen As String() = Nothing
        Dim kanten As String() = Nothing
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            _Dialogs.Enqueue(Sub(f)
                                 ' The unit list holds only the term 1 units.
                                 tangen = Find(Of ComboBox)(f, "cmbTangen").Items.Cast(Of Object)().Select(Function(t) t.ToString()).ToArray()
                                 Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(f, "FpSpread1").ActiveSheet
                                 ' The viewpoint choices are read from the combo cell type of row
                                 ' 4 before that cell is set.
                                 kanten = CType(sheet.Cells(4, 0).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items
                                 ' Choosing GetKanten(13, 13) tests that a viewpoint from the full
                                 ' list can be picked for a new item.
                                 sheet.Cells(4, 0).Value = ComShare.clsUtil.GetKanten(13, 13).ToString()
                                 sheet.Cells(4, 1).Value = "音読"
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSetteiHojobo")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
            ' The new item appears as a third column in the input table.
            Assert.Equal("発言,ノート,音読", 補助簿入力の表(frm)(0))
            Assert.Equal("主体的に学習に取り組む態度", Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet.Cells(0, 4).Text)
        End Using
        Assert.Equal({"かけ算", "時こくと時間のもとめ方", "わり算", "たし算とひき算の筆算"}, tangen)
        Assert.Equal({"", "知識・技能", "思考・判断・表現", "主体的に学習に取り組む態度", "粘り強さ", "自己調整"}, kanten)
        ' RenNo > 3 leaves out the three default items.
        Assert.Equal({"4|13|音読"}, Rows(_DBFile, "SELECT RenNo, KantenCd, Komoku FROM M_TANGEN_HOJO WHERE TeacherId = 'T01' AND TangenCd = '3030101' AND RenNo > 3").ToArray())
    End Sub

    ''' <summary>
    ''' 補助簿の重みの切り替え：「テストと補助簿を合わせて1」に切り替えると重みの変更を確かめ、テスト 0.5・補助簿 0.5 がそのまま採用観点に保存される
    ''' </summary>
    <Fact>
    Public Sub 補助簿の重みを合わせて1に切り替えると0点5の重みが保存される()
        テストの設定を済ませる()
        Using frm As PRJ_HojoboInput.F_HOJOBO = 補助簿入力を開く()
            _Dialogs.Enqueue(Sub(f)
                                 ' Switching this option brings up a confirmation, which is
                                 ' answered Yes because _Yes is True.
                                 Find(Of RadioButton)(f, "rdbOmomi2").Checked = True
                                 ClickButton(f, "btnClose")
                             End Sub)
            ClickButton(frm, "btnSetteiHojobo")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.Contains("補助簿の重みの設定を変更します。よろしいですか？", _Messages)
        ' Switching keeps the weights at 0.5 for the test and 0.5 for the hojobo.
        Assert.Equal({"0.5|0.5"}, Rows(_DBFile, "SELECT TestOmomi, HojoOmomi FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND SubjectCd = 3 AND Gaki = 1 AND TestKbn = 2 AND KantenCd = 11").ToArray())
    End Sub

    ''' <summary>
    ''' 成長の記録【道徳】（019）：教材が無ければ【道徳初期設定】へ移るかを聞き、「はい」で道徳の設定（015）が開き、
    ''' 教科書と学期制を選んで閉じると、1学期の教材が並ぶ
    ''' </summary>
    <Fact>
    Public Sub 成長の記録道徳は教材が無ければ道徳の設定を開いて選んだ教材を出す()
        ログイン()
        ' The action is queued before the form is created. Showing the form with no lessons asks a
        ' question, answered Yes, and then opens the settings dialog during Show.
        _Dialogs.Enqueue(Sub(f)
                             Find(Of ComboBox)(f, "cmbMakerCd").SelectedIndex = 0
                             Find(Of ComboBox)(f, "cmbGakisei").SelectedIndex = 0
                             ClickButton(f, "btnClose")
                         End Sub)
        Using frm As New PRJ_DotokuInput.F_DotokuAyumi
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' After that dialog closes, rows 1 and 2 of column 0 show the first two lessons.
            Assert.Equal({"第1回", "第2回"}, {sheet.Cells(1, 0).Text, sheet.Cells(2, 0).Text})
            ClickButton(frm, "btnClose")
        End Using
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
    End Sub

    ''' <summary>道徳の設定を開き、教科書（どうとく 3年）と三学期制を選ぶ</summary>
    Private Function 道徳の設定を開いて教科書を選ぶ() As PRJ_SetteiDotoku.F_SetteiDotoku
        ' The form is returned still open, with the first textbook and the first term system
        ' chosen.
        Dim frm As New PRJ_SetteiDotoku.F_SetteiDotoku
        frm.Show()
        Application.DoEvents()
        Find(Of ComboBox)(frm, "cmbMakerCd").SelectedIndex = 0
        Find(Of ComboBox)(frm, "cmbGakisei").SelectedIndex = 0
        Application.DoEvents()
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        Return frm
    End Function

    ''' <summary>
    ''' 道徳の基本観点：観点の画面で観点を入れて OK を押すと、観点と、教材ごとのねらい（初めは観点名）が保存される
    ''' </summary>
    <Fact>
    Public Sub 道徳の基本観点は観点と教材ごとのねらいを保存する()
        ログイン()
        Using frm As PRJ_SetteiDotoku.F_SetteiDotoku = 道徳の設定を開いて教科書を選ぶ()
            _Dialogs.Enqueue(Sub(f)
                                 ' Only Text is set, so a plain Control lookup is enough.
                                 Find(Of Control)(f, "txtKanten1").Text = "思いやり"
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnKanten")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.Equal({"1|思いやり|1"}, Rows(_DBFile, "SELECT RenNo, KantenNm, SortNo FROM M_DOTOKU_KANTEN WHERE TeacherId = 'T01'").ToArray())
        ' Each of the 35 lessons gets an aim row for viewpoint 1, and the aim starts out as the
        ' viewpoint name.
        Assert.Equal({"35|思いやり"}, Rows(_DBFile, "SELECT COUNT(*), MIN(Nerai) FROM M_DOTOKU_KANTEN_NERAI WHERE TeacherId = 'T01' AND RenNo = 1").ToArray())
    End Sub

    ''' <summary>
    ''' 道徳の基本観点の並び：観点 1・2 を保存したあと、観点 1 を消して観点 3 を入れると、残った観点の表示順（SortNo）は 1, 2 と振り直される
    ''' </summary>
    <Fact>
    Public Sub 道徳の基本観点を消して足すと表示順が振り直される()
        ログイン()
        Using frm As PRJ_SetteiDotoku.F_SetteiDotoku = 道徳の設定を開いて教科書を選ぶ()
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of Control)(f, "txtKanten1").Text = "思いやり"
                                 Find(Of Control)(f, "txtKanten2").Text = "友情"
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnKanten")
            ' The second pass clears viewpoint 1 and fills viewpoint 3 while viewpoint 2 stays as
            ' it is.
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of Control)(f, "txtKanten1").Text = String.Empty
                                 Find(Of Control)(f, "txtKanten3").Text = "正直"
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnKanten")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' The remaining viewpoints keep their numbers 2 and 3 but are given the positions 1 and 2.
        Assert.Equal({"2|友情|1", "3|正直|2"}, Rows(_DBFile, "SELECT RenNo, KantenNm, SortNo FROM M_DOTOKU_KANTEN WHERE TeacherId = 'T01' ORDER BY RenNo").ToArray())
    End Sub

    ''' <summary>
    ''' 道徳の教材の並べ替え：教材を選んで下へ動かして閉じると、学期の中の並び（SortNo）が入れ替わって保存される
    ''' </summary>
    <Fact>
    Public Sub 道徳の教材を下へ動かすと並びが入れ替わって保存される()
        ログイン()
        Using frm As PRJ_SetteiDotoku.F_SetteiDotoku = 道徳の設定を開いて教科書を選ぶ()
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Row 2 is the first lesson. Moving it down swaps it with the second lesson.
            SelectRow(fp, 2)
            ClickButton(frm, "btnDown")
            Assert.Equal({"第2回", "第1回"}, {fp.ActiveSheet.Cells(2, 2).Text, fp.ActiveSheet.Cells(3, 2).Text})
            ClickButton(frm, "btnClose")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Both lessons stay in term 1, and their positions are exchanged.
        Assert.Equal({"030101|1|2", "030102|1|1"}, Rows(_DBFile, "SELECT KyozaiCd, Gaki, SortNo FROM M_DOTOKU_TANGEN WHERE TeacherId = 'T01' AND KyozaiCd IN ('030101', '030102') ORDER BY KyozaiCd").ToArray())
    End Sub

    ''' <summary>
    ''' 道徳の設定の書き出し・読み込み：先生の道徳の設定（採用・教材・基本観点）を .db に書き出し、別の先生に読み込むと同じ設定が年度付きで保存される
    ''' </summary>
    <Fact>
    Public Sub 道徳の設定を書き出して別の先生に読み込むと同じ設定になる()
        ログイン()
        Dim file As String = Path.Combine(_Dir, "dotoku.db")
        Using frm As PRJ_SetteiDotoku.F_SetteiDotoku = 道徳の設定を開いて教科書を選ぶ()
            ' The viewpoint is saved first, so the export includes it and its 35 aims.
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of Control)(f, "txtKanten1").Text = "思いやり"
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnKanten")
            _Files.Enqueue(file)
            ' The read/write dialog takes this action, and the file dialog it opens takes the
            ' queued name.
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of RadioButton)(f, "rdbWrite").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnFncRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        Assert.True(IO.File.Exists(file))

        ログイン("T02")
        Using frm As New PRJ_SetteiDotoku.F_SetteiDotoku
            frm.Show()
            Application.DoEvents()
            _Files.Enqueue(file)
            _Dialogs.Enqueue(Sub(f)
                                 Find(Of RadioButton)(f, "rdbRead").Checked = True
                                 ClickButton(f, "btnOK")
                             End Sub)
            ClickButton(frm, "btnFncRW")
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' The imported rows are stored with the current year 2024.
        Assert.Equal({"2024|0301|3"}, Rows(_DBFile, "SELECT Nendo, DotokuCd, GakiSei FROM M_DOTOKU_SAIYO WHERE TeacherId = 'T02'").ToArray())
        ' The lessons keep their term and position. The 13th lesson comes first in term 2.
        Assert.Equal({"2024|1|1|第1回", "2024|2|1|第13回"},
                     Rows(_DBFile, "SELECT Nendo, Gaki, SortNo, KyozaiNm FROM M_DOTOKU_TANGEN WHERE TeacherId = 'T02' AND KyozaiCd IN ('030101', '030113') ORDER BY KyozaiCd").ToArray())
        Assert.Equal({"2024|思いやり"}, Rows(_DBFile, "SELECT Nendo, KantenNm FROM M_DOTOKU_KANTEN WHERE TeacherId = 'T02'").ToArray())
        ' All 35 aims are imported along with the viewpoint.
        Assert.Equal({"35"}, Rows(_DBFile, "SELECT COUNT(*) FROM M_DOTOKU_KANTEN_NERAI WHERE TeacherId = 'T02' AND Nendo = 2024").ToArray())
    End Sub

End Class
