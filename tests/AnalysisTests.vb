Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 得点の集計と分析（テスト得点集計表 観点別 F_SYUKEIKAN・単元別 F_SYUKEITAN、評価一覧表 F_HYOKAICHIRAN、
''' 成績診断シート 観点別 F_CHARTSINDAN・観点別単元別 F_SINDAN）を、出荷する SQL から作った年度データベースに
''' 単元別入力（F_Tokuten）で得点を入れて、画面のコードを通して確かめる。
''' 3年1組（担任 1001）の算数 1学期：単元 0301（知技 50・思判表 50）と 0302（知技 40・思判表 60）、児童 3 人。
''' 小野は 0301 が 40/35・0302 が 30/50、佐藤は 0301 が 20/15・0302 は欠、鈴木は 0301 が 50/50・0302 が 40/60。
''' </summary>
Public Class AnalysisTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the temp path, named with a Guid in "N" form (32 hex
    ''' digits, no hyphens), so one test's database files never meet another's; xUnit builds a new
    ''' instance of the class for every test, so this folder, the constructor and Dispose all run
    ''' once per test.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "AnalysisTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The year database and the fix database both live in that folder, so deleting the folder in
    ''' Dispose removes both.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")

    ''' <summary>画面が開いたダイアログ（メッセージ・ファイルの選択・子画面）を閉じる時計：テストが止まらないように</summary>
    Private ReadOnly _Watch As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Resets the shared globals every screen reads (teacher, class, grade 3, term 1, subject code
    ''' 3) and points every database path at the one file in the test folder, then builds the data
    ''' and enters the scores. Every test therefore starts from the same scores, whatever an earlier
    ''' test changed.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "1001"
        ComShare.GL.clsGlobal.G_ClassId = "1001C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ' P_CURRENTDB, P_ORIGINALDB and P_DBPass all name the same file, so whichever of them a
        ' screen opens, it reads and writes the data built here.
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' Excel templates are read from an Excel folder beside the test assembly; ExcelCopy copies
        ' its templates from here.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ' Hooked before any form is shown, so an exception raised in a form's event during Show or
        ' DoEvents reaches 例外 and, through it, the test.
        AddHandler Application.ThreadException, AddressOf 例外
        AddHandler _Watch.Tick, AddressOf ダイアログを閉じる
        ' The timer starts before the data is built, because score entry in 得点入力 drives F_Tokuten,
        ' and any modal dialog that screen opens must be closed before the constructor can go on.
        _Watch.Start()
        データベース()
        得点入力("0301", {"40", "35"}, {"20", "15"}, {"50", "50"})
        得点入力("0302", {"30", "50"}, {"欠", ""}, {"40", "60"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer goes first, so no tick touches forms while the rest is torn down.
        _Watch.Dispose()
        RemoveHandler Application.ThreadException, AddressOf 例外
        ' The shared connection is closed before the folder that holds its database file is
        ' deleted.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ' Puts back the globals that tests change: one test sets G_Gaki to 9, others set
        ' G_TeacherKbn and G_ClassKbn. The constructor never sets the last two, so -1 is what the
        ' next test starts with.
        ComShare.GL.clsGlobal.G_ShowMessage = True
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_TeacherKbn = -1
        ComShare.GL.clsGlobal.G_ClassKbn = -1
        Directory.Delete(_Dir, True)
    End Sub

#Region "準備"

    ''' <summary>
    ''' 先生・学級・児童 3 人・算数 1学期の単元 2 つのデータベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く
    ''' </summary>
    Private Sub データベース()
        ' The fix database runs fix.sql, which also holds the S_KANTEN rows that later tests copy
        ' through Rows. It is closed before the year database is made.
        Assert.True(clsDB.CreateDataBase(_FixFile))
        Dim fix As New clsDB
        fix.Connect(_FixFile, False)
        fix.Execute(DataSql("fix.sql"), False)
        fix.DisConnect(True)

        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", "1001", 2024, "山田", 0, 0)
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "1001C01", "1001", 1)
        ' Each array is pupil id, number and name. The number goes into both MeiboNo and
        ' SyusekiNo, and the screens show the pupils in that order, 1 to 3, which is the order
        ' every row check below assumes.
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}, New Object() {"T010003", 3, "鈴木 ゆい"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, "1001C01", p(2), "", "1")
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "1001C01", "1001C01", p(0), p(1), p(1))
        Next
        ' Each array is unit code, name and sort, then the haiten of the two 観点. The integer
        ' division gives base points of 40/25 for a haiten of 50, 32/20 for 40 and 48/30 for 60;
        ' all later grades follow from these.
        For Each t As Object() In {New Object() {"0301", "かけ算", 1, 50, 50}, New Object() {"0302", "わり算", 2, 40, 60}}
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('1001', 2024, 3, 1, 3, ?, ?, 0, 0, 0, 100, 0, 0, 0, ?)", t(0), t(1), t(2))
            ' Ａの基準は配点の 8 割、Ｂの基準は 5 割
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('1001', 2024, 3, 1, 3, ?, 0, 1, 11, 11, ?, ?, ?, 0)", t(0), t(3), t(3) * 8 \ 10, t(3) \ 2)
            ' The second 観点 row (Nyujun 2, code 12) takes t(4), so 0301 is 50/50 and 0302 is
            ' 40/60, 200 in all for term 1.
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('1001', 2024, 3, 1, 3, ?, 0, 2, 12, 12, ?, ?, ?, 0)", t(0), t(4), t(4) * 8 \ 10, t(4) \ 2)
        Next
        ' 受け持ちの教科（3年の算数）
        db.ExecuteParams("INSERT INTO M_SENKA_TANTO (TeacherId, Nendo, Nen, Gaki, SubjectCd, KamokuId) VALUES ('1001', 2024, 3, 1, 3, 0)")
        ' 算数 1学期のテスト（判断文のテスト T301）と、観点の診断文
        db.ExecuteParams("INSERT INTO M_SAIYO (TeacherId, Nendo, Nen, Gaki, SubjectCd, TestCd, PHanFlg, VHanFlg, IchiritsuFlg) VALUES ('1001', 2024, 3, 1, 3, 'T301', 0, 0, 0)")
        ' Diagnosis texts exist for code 11 at B and C, code 12 at B and code 99 at B. The tests
        ' look for the 11 B text and the 99 B text for the first pupil.
        For Each d As Object() In {New Object() {11, "B", "知技Ｂの診断文"}, New Object() {11, "C", "知技Ｃの診断文"}, New Object() {12, "B", "思判表Ｂの診断文"}, New Object() {99, "B", "総評Ｂの診断文"}}
            db.ExecuteParams("INSERT INTO M_SINDAN_KAN (TeacherId, Nendo, Nen, SubjectCd, TestCd, KantenCd, Hyoka, Sindanbun) VALUES ('1001', 2024, 3, 3, 'T301', ?, ?, ?)", d(0), d(1), d(2))
        Next
        ' Closed before 先生のデータを読む opens the same file to set the shared globals.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "1001")
    End Sub

    ''' <summary>画面を出す</summary>
    Private Shared Sub Show(ByVal prmForm As Form)
        ' Show followed by DoEvents lets Load and the queued Shown work run before the test reads
        ' the sheet.
        prmForm.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>画面の読み込みなどで起きた例外は、エラーの画面を出さずにテストへ投げる</summary>
    Private Shared Sub 例外(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        ' Throwing from the handler, with the original exception kept as the inner one, makes the
        ' failure surface in the test rather than at an error screen.
        Throw New InvalidOperationException(e.Exception.ToString(), e.Exception)
    End Sub

    ''' <summary>次に開くモーダルのダイアログで利用者が行う手順（無ければ閉じる）と、その手順の失敗</summary>
    Private _Dialog As Action(Of Form)
    ''' <summary>
    ''' Filled when the action throws, including a failed Assert inside it. ダイアログの手順を済ませた checks it
    ''' from the test's own code once the dialog has closed.
    ''' </summary>
    Private _DialogError As Exception

    ''' <summary>モーダルで開いたダイアログ（エラーのメッセージなど）は取り消して閉じる。エラーはログに残る。_Dialog があればその手順を行う。</summary>
    Private Sub ダイアログを閉じる(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList takes a copy, because closing a form removes it from Application.OpenForms while
        ' the loop is still walking the list.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Only shown modal forms are touched. The test's own forms, opened with Show, are not
            ' modal and so stay open.
            If Not (f.Visible AndAlso f.Modal) Then Continue For
            ' With no action waiting, every modal form on screen is closed on each tick (every 100
            ' ms), so error message boxes are dismissed without an answer.
            If _Dialog Is Nothing Then
                f.Close()
                Continue For
            End If
            Dim act As Action(Of Form) = _Dialog
            ' Cleared before it runs, so the action serves one dialog only; ダイアログの手順を済ませた can then
            ' tell from Nothing that a dialog was reached.
            _Dialog = Nothing
            ' Stopped while the action runs, because the action's own DoEvents, or a dialog it
            ' opens, would let further ticks close the forms it is working on.
            _Watch.Stop()
            Try
                ' 画面の Shown の処理（一覧の表示）を済ませてから
                Application.DoEvents()
                act(f)
            Catch ex As Exception
                ' 手順の失敗はテストで確かめ、ダイアログは閉じる（次のテストが止まらないよう）
                _DialogError = ex
                ' Closing the dialog lets the ShowDialog call that opened it return, so the test
                ' reaches its checks instead of hanging.
                f.Close()
            Finally
                _Watch.Start()
            End Try
        Next
    End Sub

    ''' <summary>単元別入力で単元の 3 人の得点（観点 2 つ）を入れて戻る（保存）</summary>
    Private Shared Sub 得点入力(ByVal prmTangenCd As String, ByVal ParamArray prmTokuten As String()())
        ' MoveActiveCell is a non-public instance method of FpSpread, so it is fetched once by
        ' reflection and invoked for each cell.
        Dim move As MethodInfo = GetType(FarPoint.Win.Spread.FpSpread).GetMethod("MoveActiveCell", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using frm As New PRJ_Tokuten.F_Tokuten()
            Show(frm)
            ' Choosing the unit code loads that unit's rows; DoEvents lets the load finish before
            ' any cell is written.
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbTangenCd").SelectedValue = prmTangenCd
            Application.DoEvents()
            Dim fp As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Pupil j is sheet row 2 + j and 観点 k is column 2 + k, so the first pupil's second 観点
            ' is cell (2, 3). Only two 観点 per unit are entered, matching the M_KANTEN rows.
            For j As Integer = 0 To prmTokuten.Length - 1
                For k As Integer = 0 To 1
                    ' An empty string leaves the cell untouched. For 0302 the second pupil gets
                    ' "欠" in the first 観点 and nothing in the second.
                    If prmTokuten(j)(k) = String.Empty Then Continue For
                    ' The write sits between a move onto the cell and a move to the row below, as
                    ' cursor movement would, so the form handles the cell as entered and left.
                    move.Invoke(fp, New Object() {2 + j, 2 + k})
                    fp.ActiveSheet.Cells(2 + j, 2 + k).Text = prmTokuten(j)(k)
                    move.Invoke(fp, New Object() {3 + j, 2 + k})
                Next
            Next
            '戻る（保存）
            Invoke(frm, "ProcExecute")
        End Using
    End Sub

    ''' <summary>画面の Private の手続きを呼ぶ（印刷・Excel の中身を作る手続き）</summary>
    Private Shared Function Invoke(ByVal prmForm As Object, ByVal prmName As String, ByVal ParamArray prmArgs As Object()) As Object
        ' GetMethods with NonPublic does not return private methods declared on base types. The
        ' loop therefore walks up BaseType and asks each level with DeclaredOnly.
        Dim t As Type = prmForm.GetType()
        While t IsNot Nothing
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
                ' Methods are matched by name and parameter count only. The first match, starting
                ' from the most derived type, is called with the arguments as given.
                If m.Name = prmName AndAlso m.GetParameters().Length = prmArgs.Length Then Return m.Invoke(prmForm, prmArgs)
            Next
            t = t.BaseType
        End While
        ' Reaching the end of the base chain without a match throws, so a screen method that was
        ' renamed fails the test at once.
        Throw New MissingMethodException(prmName)
    End Function

    ''' <summary>シートの行の文字（列 prmFrom から）</summary>
    Private Shared Function RowText(ByVal prmSheet As FarPoint.Win.Spread.SheetView, ByVal prmRow As Integer, ByVal prmFrom As Integer) As String()
        Dim ret As New List(Of String)
        ' Reads from prmFrom to the last column as Text, so an empty cell gives an empty string.
        For c As Integer = prmFrom To prmSheet.ColumnCount - 1
            ret.Add(prmSheet.Cells(prmRow, c).Text)
        Next
        Return ret.ToArray()
    End Function

    ''' <summary>シートの行の文字（列 prmFrom から prmTo まで）</summary>
    Private Shared Function Cells(ByVal prmSheet As FarPoint.Win.Spread.SheetView, ByVal prmRow As Integer, ByVal prmFrom As Integer, ByVal prmTo As Integer) As String()
        ' Take keeps prmTo - prmFrom + 1 texts, so Cells(sheet, 1, 2, 11) returns ten, columns 2
        ' to 11. A prmTo past the last column simply gives fewer.
        Return RowText(prmSheet, prmRow, prmFrom).Take(prmTo - prmFrom + 1).ToArray()
    End Function

    ''' <summary>帳票を作って全ページの文字を返す</summary>
    Private Shared Function PageTexts(ByVal prmReport As GrapeCity.ActiveReports.SectionReport) As List(Of String)
        ' Run lays out every page before Document.Pages is read. Only PageText items are gathered,
        ' page by page, so text drawn in any other way is not in the list.
        prmReport.Run()
        Return prmReport.Document.Pages.SelectMany(Function(pg) pg.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)()) _
                                       .Select(Function(t) t.Text).ToList()
    End Function

    ''' <summary>Excel の雛形を写したブック（保存先を選んだときと同じ）</summary>
    Private Function ExcelCopy(ByVal prmTemplate As String) As String
        ' The copy goes into the test folder with an "out_" prefix. File.Copy without overwrite
        ' throws if the same template is copied twice in one test.
        Dim file As String = Path.Combine(_Dir, "out_" & prmTemplate)
        IO.File.Copy(Path.Combine(ComShare.GL.Path.P_ExcelPass, prmTemplate), file)
        Return file
    End Function

    Private Shared Function ExcelCell(ByVal prmFile As String, ByVal prmAddress As String) As String
        Using wb As New ClosedXML.Excel.XLWorkbook(prmFile)
            ' Reads the first worksheet's cell as displayed, so numbers come back in the cell's
            ' number format, for example "200".
            Return wb.Worksheet(1).Cell(prmAddress).GetFormattedString()
        End Using
    End Function

#End Region

    ''' <summary>
    ''' 観点別：学期の総計・到達率・評価と、観点ごとの単元の得点・観点合計・到達率・評価を出し（欠は「欠」で合計から除く）、
    ''' 評価の列ごとにＡＢＣの人数と割合を数える。観点を選ぶとその到達率の順に並び、Excel には表示している行だけが写る。
    ''' 学期の欄の年間を選ぶと、観点ごとに学期の列と学期を通した合計を出す。
    ''' </summary>
    <Fact>
    Public Sub 観点別集計表は観点ごとの合計到達率評価とＡＢＣの人数を出しExcelに写す()
        Using frm As New PRJ_SYUKEIKAN.F_SYUKEIKAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._7_集計_観点別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet

            ' Row 1 holds the headings. Columns 2 to 6 are the term totals; columns 7 to 11 are
            ' the 観点 block, one column per unit (two here), then 観点合計, 到達率 and 観点評価.
            Assert.Equal({"総計", "Ａの基準点", "Ｂの基準点", "到達率", "総合評価", "かけ算", "わり算", "観点合計", "到達率", "観点評価"}, Cells(sheet, 1, 2, 11))
            Assert.Equal("知識・技能", sheet.Cells(0, 7).Text)
            ' Row 2 is haiten: 200 for the term, and for 知識・技能 50 (0301) + 40 (0302) = 90.
            Assert.Equal({"200", "", "", "", "", "50", "40", "90"}, Cells(sheet, 2, 2, 9))
            ' 出席番号順：小野・佐藤（わり算は欠）・鈴木
            Assert.Equal({"小野 さくら", "155", "160", "100", "77", "B", "40", "30", "70", "77", "B"}, Cells(sheet, 6, 1, 11))
            ' The second pupil is absent for 0302, so that unit drops out of both the score and
            ' the bases. The total 20 + 15 = 35 against haiten 100 gives 35; the A base is 40 + 40
            ' = 80 and the B base 25 + 25 = 50, so C. For 知識・技能, 20/50 = 40 is under its B base of
            ' 25.
            Assert.Equal({"佐藤 はると", "35", "80", "50", "35", "C", "20", "欠", "20", "40", "C"}, Cells(sheet, 7, 1, 11))
            ' The first pupil above has 40 + 35 + 30 + 50 = 155 of 200, shown as 77, so the
            ' fraction of 77.5 is dropped. 155 is under the A base 160 (40 + 40 + 32 + 48) but at
            ' least 100, so B. 知識・技能 70/90 = 77.8 also shows 77 and is under 72, so B.
            Assert.Equal({"鈴木 ゆい", "200", "160", "100", "100", "A", "50", "40", "90", "100", "A"}, Cells(sheet, 8, 1, 11))
            ' Column 2 of rows 10 to 12 holds the grade counts: one pupil of three for each, and
            ' 1/3 shows as 33%.
            Assert.Equal({" 1人( 33%)", " 1人( 33%)", " 1人( 33%)"}, {sheet.Cells(10, 2).Text, sheet.Cells(11, 2).Text, sheet.Cells(12, 2).Text})

            ' 観点の順（思考・判断・表現の到達率の高い順）：鈴木・小野・佐藤
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbKanten").SelectedIndex = 2
            ' 思考・判断・表現 rates: the third pupil 110/110 = 100, the first 85/110 = 77, the second
            ' 15/50 = 30 with 0302 absent, hence this order.
            Assert.Equal({"鈴木 ゆい", "小野 さくら", "佐藤 はると"}, {sheet.Cells(6, 1).Text, sheet.Cells(7, 1).Text, sheet.Cells(8, 1).Text})

            Dim file As String = ExcelCopy("テスト得点集計表【観点別】.xlsx")
            ' OutPutExcel writes into the copied template passed to it, as the screen does once a
            ' save location is chosen.
            Invoke(frm, "OutPutExcel", file)
            ' 全国平均・学年平均の行（非表示）は除かれる：見出し 2～5 行、児童は 6 行から
            Assert.Equal("鈴木 ゆい", ExcelCell(file, "B6"))
            ' The sorted order carries over to Excel: row 6 is the third pupil and row 8 the
            ' second, whose 観点評価 C is in L. Sheet column c lands in Excel column c + 1.
            Assert.Equal("200", ExcelCell(file, "C6"))
            Assert.Equal("C", ExcelCell(file, "L8"))
            Assert.Equal(" 1人( 33%)", ExcelCell(file, "C9"))

            ' 年間：単元の列は学期の列になり、学期を通した合計を出す
            一覧から選ぶ(Find(Of ComControl.ComHimaGakiCombo)(frm, "cmbGaki"), "年　間")
            ' For the year, the columns become the three terms and their sum. Only term 1 has
            ' units, so the haiten row reads 90, 0, 0, 90.
            Assert.Equal({"1学期", "2学期", "3学期", "観点合計"}, Cells(sheet, 1, 7, 10))
            Assert.Equal({"90", "0", "0", "90"}, Cells(sheet, 2, 7, 10))
        End Using
    End Sub

    ''' <summary>
    ''' 閉じると表示の設定（得点・評価、学年平均の表示など）を印刷の既定に保存する
    ''' </summary>
    <Fact>
    Public Sub 観点別集計表は閉じると表示の設定を保存する()
        Using frm As New PRJ_SYUKEIKAN.F_SYUKEIKAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._7_集計_観点別
            Show(frm)
            ' Only these two settings change, so the saved row must show S01 "2" for the 評価
            ' display and S10 "1" for the 学年平均 check.
            Find(Of RadioButton)(frm, "rdbDispHyoka").Checked = True
            Find(Of CheckBox)(frm, "chkGakunenAve").Checked = True
            Invoke(frm, "OnCloseButton")
        End Using
        ' A fresh TC is read from the database, so the check is on stored data rather than on what
        ' the form holds in memory.
        ComDB.DBGlobal.G_DB.Connect()
        Dim tc As New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "1001")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Dim pd As ComTeacher.TC_PRINT_DEFAULT = tc.L_TC_PRINT_DEFAULT.FindData("F_SYUKEIKAN")
        Assert.Equal({"2", "1"}, {pd.S01, pd.S10})
    End Sub

    ''' <summary>
    ''' 単元別：単元ごとに観点の得点・単元合計・到達率・評価を出す。単元を合算の列にまとめる（F_SETTEIFUKU で単元を
    ''' まとまりに移して閉じる）と、まとめた名前の列に 2 単元の合計が出る。
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表は単元ごとの得点と合算した列を出す()
        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' Each unit takes five columns from column 7 (two 観点, 単元合計, 到達率, 評価), so わり算 starts at
            ' column 12.
            Assert.Equal({"かけ算", "", "", "", "", "わり算"}, Cells(sheet, 0, 7, 12))
            Assert.Equal({"200", "", "", "", "", "100", "", "", "", "", "100"}, Cells(sheet, 1, 2, 12))
            ' Pupil rows start at 7 on this screen. The first pupil's かけ算 is 75/100, under its A
            ' base 80, so B; わり算 is 30 + 50 = 80 and meets its A base 32 + 48 = 80, so A.
            Assert.Equal({"小野 さくら", "155", "160", "100", "77", "B", "40", "35", "75", "75", "B", "30", "50", "80", "80", "A"}, Cells(sheet, 7, 1, 16))
            ' The second pupil's absent わり算 shows 欠 in both of its 観点 columns, 12 and 13.
            Assert.Equal({"欠", "欠"}, Cells(sheet, 8, 12, 13))

            ' 2 単元を 1 つ目のまとまり「かけ算とわり算」に移して閉じる（保存）
            Using fuku As New PRJ_SYUKEITAN.F_SETTEIFUKU()
                fuku.C_TCN = frm.C_TCN
                Show(fuku)
                Dim pool As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(fuku, "FpSpread0")
                Dim t As Type = GetType(PRJ_SYUKEITAN.F_SETTEIFUKU)
                ' Setting the private drag source and selection, then calling the drop handler
                ' with the group spread as sender, has the same effect as dragging every row of
                ' column 0 of the unit list into group 1.
                t.GetField("_DragSpread", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(fuku, pool)
                t.GetField("_Selection", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(fuku, New FarPoint.Win.Spread.Model.CellRange() {New FarPoint.Win.Spread.Model.CellRange(0, 0, pool.ActiveSheet.RowCount, 1)})
                Invoke(fuku, "FpSpread_DragDrop", Find(Of ComSpread.ComSpread)(fuku, "FpSpread1"), Nothing)
                Find(Of Control)(fuku, "edtName1").Text = "かけ算とわり算"
                Invoke(fuku, "OnCloseButton")
            End Using

            ' Checking chkGroup switches the sheet to grouped columns, read from what F_SETTEIFUKU
            ' saved on close.
            Find(Of CheckBox)(frm, "chkGroup").Checked = True
            Assert.Equal("かけ算とわり算", sheet.Cells(0, 7).Text)
            ' The group's haiten is 100 + 100. The first pupil's 155/200 = 77.5 shows as 77 and is
            ' under the A base 160, so B.
            Assert.Equal("200", sheet.Cells(1, 7).Text)
            ' 小野：知識・技能 40+30、思考・判断・表現 35+50、合計 155
            Assert.Equal({"70", "85", "155", "77", "B"}, Cells(sheet, 7, 7, 11))
        End Using
    End Sub

    ''' <summary>
    ''' 閉じるボタンは左端から右端までクリックを受ける（画面の文字が設計どおりの大きさで、右上のクラス名の枠が
    ''' 重ならない）
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表の閉じるはボタン全体でクリックを受ける()
        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            ' Points 5 px in from each edge and the midpoint, all at half height, must hit the
            ' button itself and not a control lying over it.
            For Each x As Integer In {5, frm.btnClose.Width \ 2, frm.btnClose.Width - 5}
                Assert.Same(frm.btnClose, ControlAt(frm.btnClose, New Drawing.Point(x, frm.btnClose.Height \ 2)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' 単元別：国語の教科書の単元（知識・技能と、漢字・言葉に分けた観点を持つ）は、漢字と言葉に分けた単元では漢字・言葉・思判表の
    ''' 列で、分けない単元では知識・技能・思判表の列で出し、単元別配点はどちらも 100（知識・技能を二重に数えない）
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表は国語の単元を漢字言葉の分け方に合った列と配点で出す()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Each array is unit code, Gengo and sort. The code also serves as the unit name, so the
        ' checks below go by 観点 headings.
        For Each t As Object() In {New Object() {"3010201", 1, 1}, New Object() {"3010202", 0, 2}}
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('1001', 2024, 3, 1, 1, ?, ?, 0, 0, ?, 100, 0, 0, 0, ?)", t(0), t(0), t(1), t(2))
            ' テストの設定で採用したのと同じく、教科書の単元の観点（S_KANTEN）を写す
            For Each k As String In Rows(_FixFile, "SELECT Nyujun, KantenCd, RyoikiCd, Haiten FROM S_KANTEN WHERE TangenCd = ?", t(0))
                Dim v As String() = k.Split("|"c)
                db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('1001', 2024, 3, 1, 1, ?, 0, ?, ?, ?, ?, 0, 0, 0)", t(0), v(0), v(1), v(2), v(3))
            Next
        Next
        db.ExecuteParams("INSERT INTO M_SENKA_TANTO (TeacherId, Nendo, Nen, Gaki, SubjectCd, KamokuId) VALUES ('1001', 2024, 3, 1, 1, 0)")
        ' G_TC is rebuilt after the 国語 M_SENKA_TANTO row is added, so the screen sees subject 1 as
        ' taught. G_SubjectCd 1 then opens 国語.
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(db, ComDB.DBGlobal.G_SY, "1001")
        db.DisConnect(True)
        ComShare.GL.clsGlobal.G_SubjectCd = 1

        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' 学期（2～6 列）の後に単元ごとの観点・単元合計・到達率・評価
            Assert.Equal({"200", "", "", "", "", "100", "", "", "", "", "", "100"}, Cells(sheet, 1, 2, 13))
            Assert.Equal({"漢字", "言葉", "思考・判断・表現", "単元合計"}, Cells(sheet, 2, 7, 10))
            Assert.Equal({"知識・技能", "思考・判断・表現", "単元合計"}, Cells(sheet, 2, 13, 15))
        End Using
    End Sub

    ''' <summary>
    ''' 単元別：閉じるボタンで画面が閉じ、表示の設定（得点・ＡＢＣ、並び順）を印刷の既定に保存する
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表は閉じるボタンで閉じ表示の設定を保存する()
        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            ' Only this radio button changes, so S01 "2" in the stored row shows that closing
            ' saved it.
            Find(Of RadioButton)(frm, "rdbDisp2").Checked = True
            ' This goes through the real button, unlike the OnCloseButton call in the 観点別 test,
            ' and the form must be hidden afterwards.
            ClickButton(frm, "btnClose")
            Assert.False(frm.Visible)
        End Using
        ComDB.DBGlobal.G_DB.Connect()
        Dim tc As New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "1001")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Assert.Equal("2", tc.L_TC_PRINT_DEFAULT.FindData("F_SYUKEITAN").S01)
    End Sub

    ''' <summary>
    ''' 単元別：まとめた列の観点の得点は、単元合計と同じく単元の重み（わり算は 50%）を掛けた得点を出す
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表はまとめた列の観点の得点に単元の重みを掛ける()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' 0302 is weighted at 50%, and both units are put into group 1 by writing the tables
        ' F_SETTEIFUKU saves to.
        db.ExecuteParams("UPDATE M_TANGEN SET Omomiritsu = 50 WHERE TangenCd = ?", "0302")
        db.ExecuteParams("INSERT INTO M_FUKUNAME (TeacherId, Nendo, Nen, Gaki, SubjectCd, SyukeiCd, SyukeiNm) VALUES ('1001', 2024, 3, 1, 3, 1, ?)", "かけ算とわり算")
        For Each t As String In {"0301", "0302"}
            db.ExecuteParams("INSERT INTO M_TANGEN_FUKU (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, SyukeiCd) VALUES ('1001', 2024, 3, 1, 3, ?, 1)", t)
        Next
        db.DisConnect(True)

        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            Find(Of CheckBox)(frm, "chkGroup").Checked = True
            ' For the first pupil: 40 + 30 × 50% = 55, 35 + 50 × 50% = 60, and 55 + 60 = 115.
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' 小野：知識・技能 40+30×50%、思考・判断・表現 35+50×50%、合計 115
            Assert.Equal({"55", "60", "115"}, Cells(sheet, 7, 7, 9))
        End Using
    End Sub

    ''' <summary>
    ''' 単元別：観点の無い単元だけのまとまりも、まとめた名前の見出しと配点の欄を持つ（単元ごとの表示と同じ）
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表は観点の無いまとまりにも見出しを出す()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' たし算 0303 gets no M_KANTEN row, so the group holds a unit with no 観点, and its haiten
        ' shows 0.
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('1001', 2024, 3, 1, 3, '0303', 'たし算', 0, 0, 0, 100, 0, 0, 0, 3)")
        db.ExecuteParams("INSERT INTO M_FUKUNAME (TeacherId, Nendo, Nen, Gaki, SubjectCd, SyukeiCd, SyukeiNm) VALUES ('1001', 2024, 3, 1, 3, 1, ?)", "まとめ")
        db.ExecuteParams("INSERT INTO M_TANGEN_FUKU (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, SyukeiCd) VALUES ('1001', 2024, 3, 1, 3, '0303', 1)")
        db.DisConnect(True)

        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            Find(Of CheckBox)(frm, "chkGroup").Checked = True
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal({"まとめ", "0"}, {sheet.Cells(0, 7).Text, sheet.Cells(1, 7).Text})
        End Using
    End Sub

    ''' <summary>
    ''' 単元別：全国平均の行は、全国のデータが無い単元を「-」で出すが、総合の単元は 0 を出す（単元合計も 0）
    ''' </summary>
    <Fact>
    Public Sub 単元別集計表の全国平均は総合の単元にデータが無くても0を出す()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Only 0302 becomes a 総合 unit, so the two units on row 4 can be compared side by side.
        db.ExecuteParams("UPDATE M_TANGEN SET TangenKbn = ? WHERE TangenCd = ?", CInt(ComShare.CS.clsCst.単元区分.総合), "0302")
        db.DisConnect(True)

        Using frm As New PRJ_SYUKEITAN.F_SYUKEITAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._8_集計_単元別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' Row 4 is the 全国平均 row. かけ算 (columns 7 to 9) has no national data and shows "-", "-"
            ' and an empty total, while the 総合 わり算 (columns 12 to 14) shows 0 throughout.
            Assert.Equal({"-", "-", ""}, Cells(sheet, 4, 7, 9))
            Assert.Equal({"0", "0", "0"}, Cells(sheet, 4, 12, 14))
        End Using
    End Sub

    ''' <summary>
    ''' 評価一覧表：教科・観点ごとに児童の評価（A/B/C）を並べ、印刷（上指定）のページと Excel にも出る
    ''' </summary>
    <Fact>
    Public Sub 評価一覧表は教科観点ごとの児童の評価を出し印刷とExcelに写す()
        Using frm As New PRJ_HyokaIchiran.F_HYOKAICHIRAN()
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' The row is found by subject and 観点 text, so the check does not depend on how many
            ' subjects come before 算数.
            Dim row As Integer = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "算数" AndAlso sheet.Cells(r, 1).Text = "知識・技能")
            ' Columns 2 to 4 are the pupils by number: B (70/90, under 72), C (20/50, under 25)
            ' and A (90/90).
            Assert.Equal({"B", "C", "A"}, Cells(sheet, row, 2, 4))
            Assert.Equal({"B", "C", "A"}, Cells(sheet, row + 3, 2, 4))

            Using rpt As New PRJ_HyokaIchiran.R_HyokaichiranU()
                rpt.C_SY = ComDB.DBGlobal.G_SY
                rpt.C_TC = ComDB.DBGlobal.G_TC
                rpt.C_CL = frm.C_CL
                rpt.DispMode = "2"
                ' GetPrintDataU builds the same data the screen prints; DispMode "2" is set as the
                ' screen would set it.
                rpt.DataSource = Invoke(frm, "GetPrintDataU")
                Dim texts As List(Of String) = PageTexts(rpt)
                Assert.Contains("3 年 1 組 ", texts)
                ' The second pupil is under every B base: 20 and 15 against 25, and 35 against 50.
                Assert.Equal(3, texts.FindAll(Function(x) x = "C").Count)
            End Using

            Dim file As String = ExcelCopy("テスト評価一覧表上.xlsx")
            Invoke(frm, "OutPutExcelU", file)
            Assert.Equal("佐藤 はると", ExcelCell(file, "E3"))
        End Using
    End Sub

    ''' <summary>
    ''' 評価一覧表：観点が残らない教科（評価領域別で粘り強さを選ぶ）は、合計の行（左指定では列）だけを教科名でまとめて Excel に書く
    ''' </summary>
    <Fact>
    Public Sub 評価一覧表は観点のない教科を合計だけでExcelに書く()
        Using frm As New PRJ_HyokaIchiran.F_HYOKAICHIRAN()
            Show(frm)
            ' With these two options no 観点 row is left, so the Excel writer falls back to the
            ' total-only layout.
            Find(Of RadioButton)(frm, "rdbKanten2").Checked = True
            Find(Of RadioButton)(frm, "rdbTaido2").Checked = True
            Dim file As String = ExcelCopy("テスト評価一覧表上.xlsx")
            Invoke(frm, "OutPutExcelU", file)
            ' Top layout: each subject is one row, so 国語 is row 4 and 社会 row 5.
            Assert.Equal({"国語", "合　　計", "社会"}, {ExcelCell(file, "A4"), ExcelCell(file, "B4"), ExcelCell(file, "A5")})

            Find(Of RadioButton)(frm, "rdbTitle2").Checked = True
            file = ExcelCopy("テスト評価一覧表左.xlsx")
            Invoke(frm, "OutPutExcelL", file)
            ' The left layout turns this around: each subject is one column, 国語 in C and 社会 in D.
            Assert.Equal({"国語", "合　　計", "社会"}, {ExcelCell(file, "C2"), ExcelCell(file, "C3"), ExcelCell(file, "D2")})
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別）：児童の観点ごとの評価・到達率・学級平均と、評価に合う診断文を出し、
    ''' 印刷（学期）のページと Excel（児童ごとのシート）にも同じ値と診断文が出る
    ''' </summary>
    <Fact>
    Public Sub 観点別診断シートは児童の観点の到達率と診断文を出し印刷する()
        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Dim row As Integer = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "算数")
            ' 小野：知識・技能 70/90、思考・判断・表現 85/110、総評 155/200
            Assert.Equal({"知識・技能", "Ｂ", "77", "78"}, Cells(sheet, row + 1, 0, 3))
            ' The first pupil's 知識・技能 70/90 shows 77 with grade Ｂ (full width on screen, "B" in
            ' the report and Excel). The class average 78 is the summed points over the summed
            ' haiten, (70 + 20 + 90)/(90 + 50 + 90) = 180/230, with the absent unit left out of
            ' both sums.
            Assert.Equal("知技Ｂの診断文", sheet.Cells(row + 1, 5).Text)
            ' Four rows below 算数 is the 総評, whose Ｂ text is the code 99 row.
            Assert.Equal("総評Ｂの診断文", sheet.Cells(row + 4, 5).Text)

            Using joken As New PRJ_ChartSindan.F_WHEREKAN1()
                joken.C_TCN = frm.C_TCN
                joken.C_CL = frm.C_CL
                ' Only the first pupil is chosen, so the report and the workbook each hold one
                ' pupil.
                joken.JidoId = "T010001"
                joken.Gaki = 1
                joken.GakusyuMode = True
                Show(joken)
                Using rpt As New PRJ_ChartSindan.R_ChartGakki()
                    rpt.PrintAverage = True
                    ' The report's data comes from the screen's private method given the condition
                    ' form, so the pages show what the screen computed.
                    rpt.DataSource = Invoke(frm, "GetGakkiPrintDataSet", joken)
                    Dim texts As List(Of String) = PageTexts(rpt)
                    Assert.Contains("3 年 1 組 1 番 小野 さくら", texts)
                    Assert.Contains("知技Ｂの診断文", texts)
                    Assert.Contains("77", texts)
                End Using

                Dim file As String = ExcelCopy("成績診断シート【観点別・学期】Ａ.xlsx")
                ' MakeExcelFile1 gets the file, the teacher's L_TC_FNC entry for ("1001", 3) and
                ' the conditions.
                Invoke(frm, "MakeExcelFile1", file, ComDB.DBGlobal.G_TC.L_TC_FNC.FindData("1001", 3), joken)
                ' 児童ごとのシート（雛形は消える）、教科ごとのまとまりに観点の評価・到達率・平均・診断文
                Using wb As New ClosedXML.Excel.XLWorkbook(file)
                    ' Single holds because the template sheet is removed and one pupil was chosen.
                    ' The sheet is named by pupil number followed by name.
                    Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
                    Assert.Equal("1小野 さくら", ws.Name)
                    Assert.Equal("算数", ws.Cell("A17").GetString())
                    Assert.Equal({"知識・技能", "B", "77", "78"}, {"A19", "B19", "C19", "D19"}.Select(Function(a) ws.Cell(a).GetFormattedString()).ToArray())
                    Assert.Equal("知技Ｂの診断文", ws.Cell("J19").GetString())
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別・年間）：年間を選ぶと年間の印刷（R_ChartNenkan）と Excel（年間の雛形）に児童の観点の値が出る
    ''' </summary>
    <Fact>
    Public Sub 観点別診断シートは年間の印刷とExcelに観点の値を出す()
        ' Set before the form is built, so the form opens with this term value; Dispose puts
        ' G_Gaki back to 1.
        ComShare.GL.clsGlobal.G_Gaki = 9
        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            Using joken As New PRJ_ChartSindan.F_WHEREKAN2()
                joken.C_TCN = frm.C_TCN
                joken.C_CL = frm.C_CL
                joken.JidoId = "T010001"
                joken.Gaki = 9
                Show(joken)
                Using rpt As New PRJ_ChartSindan.R_ChartNenkan()
                    rpt.PrintAverage = True
                    rpt.PrintJoken = joken
                    rpt.DataSource = Invoke(frm, "GetNenkanPrintDataSet", joken)
                    Dim texts As List(Of String) = PageTexts(rpt)
                    Assert.Contains("3 年 1 組 1 番 小野 さくら", texts)
                    ' 小野：知識・技能 70/90 の評価・到達率と学級平均
                    Dim i As Integer = texts.IndexOf("知識・技能", texts.IndexOf("算数"))
                    ' Searching for 知識・技能 only after the 算数 text skips any earlier subject's row.
                    ' The four texts that follow match term 1, since only term 1 has scores.
                    Assert.Equal({"知識・技能", "B", "77", "78"}, texts.Skip(i).Take(4).ToArray())
                End Using

                Dim file As String = ExcelCopy("成績診断シート【観点別・年間】Ａ.xlsx")
                Invoke(frm, "MakeExcelFile3", file, ComDB.DBGlobal.G_TC.L_TC_FNC.FindData("1001", 3), joken)
                Using wb As New ClosedXML.Excel.XLWorkbook(file)
                    Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
                    Assert.Equal("1小野 さくら", ws.Name)
                    ' The 算数 row is located in column A, and the 観点 and grade are then read from
                    ' columns B and C of that row.
                    Dim r As Integer = ws.Column("A").CellsUsed().First(Function(c) c.GetString() = "算数").Address.RowNumber
                    Assert.Equal({"知識・技能", "B"}, {"B", "C"}.Select(Function(col) ws.Cell(r, col).GetString()).ToArray())
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別）：平均を全国にすると、採用した教科書の単元の全国平均点（配点 50 の観点で 41・38）を
    ''' 配点で割った到達率を出す（算数 1学期にかけ算 3030101 を加えると知識・技能 82・思考・判断・表現 76。100 を超えない）
    ''' </summary>
    <Fact>
    Public Sub 観点別診断シートの全国平均は教科書の単元の全国平均点の到達率を出す()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('1001', 2024, 3, 1, 3, '3030101', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 3)")
        For Each k As String In Rows(_FixFile, "SELECT Nyujun, KantenCd, RyoikiCd, Haiten FROM S_KANTEN WHERE TangenCd = '3030101'")
            Dim v As String() = k.Split("|"c)
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('1001', 2024, 3, 1, 3, '3030101', 0, ?, ?, ?, ?, 0, 0, 0)", v(0), v(1), v(2), v(3))
        Next
        db.DisConnect(True)

        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            ' With index 2 chosen, each 観点 shows the national average points over haiten: 41/50 =
            ' 82 and 38/50 = 76.
            Find(Of ComControl.ComClassicComboBox)(frm, "cmbAvgType").SelectedIndex = 2
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Dim row As Integer = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "算数")
            Assert.Equal({"82", "76"}, {sheet.Cells(row + 1, 3).Text, sheet.Cells(row + 2, 3).Text})
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別）：児童の学期のメモは、入力欄を離れるとその児童・学期に付き、閉じると保存される
    ''' </summary>
    <Fact>
    Public Sub 観点別診断シートは児童の学期のメモを閉じると保存する()
        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            Find(Of Control)(frm, "txtMemo").Text = "九九をよく覚えた"
            ' Setting Text does not raise Validating, which WinForms raises on a focus change. The
            ' handler is therefore called directly, which attaches the memo to the pupil and term
            ' on screen.
            Invoke(frm, "txtMemo_Validating", Nothing, New System.ComponentModel.CancelEventArgs())
            Invoke(frm, "OnCloseButton")
        End Using
        ComDB.DBGlobal.G_DB.Connect()
        ' The lookup is by memo text, so exactly one row, the first pupil's term 1, must carry it.
        Dim dt As DataTable = ComDB.DBGlobal.G_DB.FillParams("SELECT JidoId, Gaki, ChartMemo FROM D_JIDO_INFO WHERE ChartMemo = ?", "九九をよく覚えた")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Assert.Equal({"T010001", "1"}, {dt.Rows.Cast(Of DataRow)().Single()("JidoId").ToString(), dt.Rows(0)("Gaki").ToString()})
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別単元別）：単元ごとに観点の評価・到達率・学級平均を出し、観点別の所見に診断文を出す。
    ''' 印刷のページと Excel（児童ごとのシート）にも単元と観点の値と所見が出る。
    ''' </summary>
    <Fact>
    Public Sub 観点別単元別診断シートは単元ごとの観点の評価と観点別の所見を出し印刷する()
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            ' For the first pupil: かけ算 知識・技能 40/50 = 80 meets the A base 40, and the class average
            ' 110/150 = 73.3 shows 73. 思判表 35/50 = 70 is under 40, so B, and 100/150 = 66.7 shows
            ' 66, so the fraction is dropped. わり算 知識・技能 30/40 = 75 is under 32, so B, and 70/80 =
            ' 87.5 shows 87 with the absent pupil left out.
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' 小野：かけ算 40/50・35/50、わり算 30/40・50/60
            Assert.Equal({"かけ算", "知識・技能", "A", "80", "73"}, Cells(sheet, 2, 0, 4))
            Assert.Equal({"", "思考・判断・表現", "B", "70", "66"}, Cells(sheet, 3, 0, 4))
            Assert.Equal({"わり算", "知識・技能", "B", "75", "87"}, Cells(sheet, 4, 0, 4))
            ' The 知識・技能 所見 takes the B text because this pupil's term grade for that 観点 is B
            ' (70/90, under 72).
            Assert.Equal("知技Ｂの診断文", Find(Of Label)(frm, "lblYousu2").Text)

            Using joken As New PRJ_SINDAN.F_WHERESIN()
                joken.C_TCN = frm.C_TCN
                joken.C_CL = frm.C_CL
                joken.JidoId = "T010001"
                joken.Gaki = 1
                Show(joken)
                Using rpt As New PRJ_SINDAN.R_GraphGakki()
                    rpt.C_SY = ComDB.DBGlobal.G_SY
                    rpt.PrintAverage = True
                    rpt.DataSource = Invoke(frm, "GetPrintData", joken)
                    Dim texts As List(Of String) = PageTexts(rpt)
                    Assert.Contains("わり算", texts)
                    Assert.Contains("80", texts)
                    Assert.Contains("総評Ｂの診断文", texts)
                End Using

                Dim file As String = ExcelCopy("成績診断シート【観点別+単元別】_Graph_A.xlsx")
                ' GetPrintData is called a second time to pass the data table to the Excel writer
                ' as its last argument.
                Invoke(frm, "MakeExcelFile2", file, ComDB.DBGlobal.G_TC.L_TC_FNC.FindData("1001", 3), joken, Invoke(frm, "GetPrintData", joken))
                ' 児童ごとのシートに、単元・観点ごとの評価・到達率・平均と観点別の所見
                Using wb As New ClosedXML.Excel.XLWorkbook(file)
                    Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
                    Assert.Equal("1小野 さくら", ws.Name)
                    ' The values of the first unit row land in fixed cells along row 4.
                    Assert.Equal({"かけ算", "知識・技能", "A", "80", "73"}, {"B4", "I4", "L4", "N4", "P4"}.Select(Function(a) ws.Cell(a).GetFormattedString()).ToArray())
                    Assert.Equal({"【知技】", "知技Ｂの診断文"}, {ws.Cell("B18").GetString(), ws.Cell("D18").GetString()})
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別単元別）の印刷データ：学期の最後の単元に観点がない（行にならない）ときは、その前の単元
    ''' （わり算）の行が最終学期の最終単元の印を持つ（年間の Excel はこの行の後に年間のまとめを書く）
    ''' </summary>
    <Fact>
    Public Sub 観点別単元別診断シートの印刷データは観点のない単元の前の行に最後の印を付ける()
        ComDB.DBGlobal.G_DB.Connect()
        ' たし算 is added through the shared G_DB connection with no 観点 rows and sort 3, so it comes
        ' last in the term.
        ComDB.DBGlobal.G_DB.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('1001', 2024, 3, 1, 3, '0303', 'たし算', 0, 0, 0, 100, 0, 0, 0, 3)")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            Using joken As New PRJ_SINDAN.F_WHERESIN()
                joken.C_TCN = frm.C_TCN
                joken.C_CL = frm.C_CL
                joken.JidoId = "T010001"
                joken.Gaki = 1
                Show(joken)
                Dim dt As DataTable = CType(Invoke(frm, "GetPrintData", joken), DataTable)
                ' The first pupil gets only two rows, because たし算 yields none. わり算 carries 1 in
                ' both strLastData and strLastGaki, so the last-row mark sits on the last unit
                ' that produced a row.
                Assert.Equal({"かけ算|0|0", "わり算|1|1"}, dt.Rows.Cast(Of DataRow)().Where(Function(r) r("strJidoId").ToString() = "T010001") _
                                                           .Select(Function(r) r("strTangenNm").ToString() & "|" & r("strLastData").ToString() & "|" & r("strLastGaki").ToString()).ToArray())
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別）：学期の欄に年間と選択単元があり、選択単元を選ぶと単元の選択が開き、
    ''' 選んだ単元（算数のかけ算）だけで観点の評価・到達率を出す
    ''' </summary>
    <Fact>
    Public Sub 観点別診断シートの選択単元は選んだ単元だけで到達率を出す()
        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            Dim cmb As ComControl.ComHimaGakiCombo = Find(Of ComControl.ComHimaGakiCombo)(frm, "cmbGaki")
            Assert.Equal({"1学期", "2学期", "3学期", "年　間", "選択単元"}, cmb.Items.Select(Function(x) x.ToString()).ToArray())
            ' Set before the combo selection, because picking 選択単元 opens the unit dialog modally.
            ' The selection returns only after the timer has run this action in that dialog.
            _Dialog = Sub(dlg) 単元を選ぶ(dlg, "算数", "かけ算")
            一覧から選ぶ(cmb, "選択単元")
            ダイアログの手順を済ませた()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' With only かけ算 counted: 40/50 = 80 meets its A base of 40, so Ａ; 35/50 = 70 does not,
            ' so Ｂ.
            Dim row As Integer = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "算数")
            ' 小野：かけ算だけの知識・技能 40/50、思考・判断・表現 35/50（1学期のわり算を入れると 70/90・85/110）
            Assert.Equal({"知識・技能", "Ａ", "80"}, Cells(sheet, row + 1, 0, 2))
            Assert.Equal({"思考・判断・表現", "Ｂ", "70"}, Cells(sheet, row + 2, 0, 2))
        End Using
        ' Once the form is disposed, the choice is stored in M_SENTAKUTANGEN, read here as rows
        ' joined with |: 0301 chosen (1) and 0302 not (0), both under subject 3.
        Assert.Equal({"3|0301|1", "3|0302|0"}, Rows(_DBFile, "SELECT SubjectCd, TangenCd, SelectFlg FROM M_SENTAKUTANGEN ORDER BY TangenCd").ToArray())
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別単元別）：学期の欄に選択単元があり、選ぶと単元の選択が開き、シートには選んだ単元（かけ算）だけが出る
    ''' </summary>
    <Fact>
    Public Sub 観点別単元別診断シートの選択単元は選んだ単元だけを出す()
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            Dim cmb As ComControl.ComHimaGakiCombo = Find(Of ComControl.ComHimaGakiCombo)(frm, "cmbGaki")
            Assert.Equal({"1学期", "2学期", "3学期", "選択単元"}, cmb.Items.Select(Function(x) x.ToString()).ToArray())
            _Dialog = Sub(dlg) 単元を選ぶ(dlg, "算数", "かけ算")
            一覧から選ぶ(cmb, "選択単元")
            ダイアログの手順を済ませた()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal({"かけ算", "知識・技能", "A", "80", "73"}, Cells(sheet, 2, 0, 4))
            ' Column 0 holds text only on a unit's first row, so the non-empty texts from row 2
            ' down list the units shown, and there is only かけ算.
            Assert.Equal({"かけ算"}, Enumerable.Range(2, sheet.RowCount - 2).Select(Function(r) sheet.Cells(r, 0).Text).Where(Function(t) t <> "").ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' 診断文の編集（観点別、成績診断シートの「診断文の編集」）：学期の欄に年間と選択単元があり、年間では総評の診断文を書けない
    ''' </summary>
    <Fact>
    Public Sub 観点別の診断文の編集は年間と選択単元を選べ年間では総評を書けない()
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            ' An Assert that fails inside the action lands in _DialogError and is checked after
            ' the dialog closes. The action ends with Close so the modal call can return.
            _Dialog = Sub(dlg)
                          Dim cmb As ComControl.ComHimaGakiCombo = Find(Of ComControl.ComHimaGakiCombo)(dlg, "cmbGaki")
                          Assert.Equal({"1学期", "2学期", "3学期", "年　間", "選択単元"}, cmb.Items.Select(Function(x) x.ToString()).ToArray())
                          Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1").ActiveSheet
                          ' The last row's column 3 is open for term 1 and becomes locked once 年間
                          ' is chosen.
                          Assert.False(sheet.Cells(sheet.RowCount - 1, 3).Locked)
                          一覧から選ぶ(cmb, "年　間")
                          Assert.True(sheet.Cells(sheet.RowCount - 1, 3).Locked)
                          dlg.Close()
                      End Sub
            ' The click opens the edit dialog modally, and the timer runs the action in it.
            Click(Find(Of Control)(frm, "btnSindanKanten"))
            ダイアログの手順を済ませた()
        End Using
    End Sub

    ''' <summary>_Dialog の手順が行われ、失敗しなかった</summary>
    Private Sub ダイアログの手順を済ませた()
        ' The exception's text becomes the assert message, so a failure inside the dialog is
        ' reported with its own cause.
        Assert.True(_DialogError Is Nothing, If(_DialogError Is Nothing, "", _DialogError.ToString()))
        ' _Dialog is cleared only when a modal form was reached, so Nothing shows that the action
        ' ran.
        Assert.Null(_Dialog)
    End Sub

    ''' <summary>単元の選択（ComSentakuTangen）で教科 prmSubjectNm を選び、単元 prmTangenNm だけにチェックを入れて OK</summary>
    Private Shared Sub 単元を選ぶ(ByVal prmDialog As Form, ByVal prmSubjectNm As String, ByVal prmTangenNm As String)
        Dim cmb As ComboBox = Find(Of ComboBox)(prmDialog, "cmbSubject")
        ' The subject is chosen by its displayed text; First throws if no item matches.
        cmb.SelectedIndex = Enumerable.Range(0, cmb.Items.Count).First(Function(i) cmb.GetItemText(cmb.Items(i)) = prmSubjectNm)
        Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(prmDialog, "FpSpread1").ActiveSheet
        ' Row 0 is skipped. The unit is matched by name in column 2, and its check box in column 0
        ' is set to True.
        sheet.Cells(Enumerable.Range(1, sheet.RowCount - 1).First(Function(r) sheet.Cells(r, 2).Text = prmTangenNm), 0).Value = True
        Click(Find(Of Control)(prmDialog, "btnOK"))
    End Sub

    ''' <summary>
    ''' 成績診断シート（観点別単元別）の学期別の条件：教科の受け持ちのない学級担任には、国語・社会・算数・理科の
    ''' 教科がみな選ばれて選べ、OK で印刷・Excel に進む
    ''' </summary>
    <Fact>
    Public Sub 観点別単元別診断シートの学期別は学級担任に全教科を選ばせる()
        ComDB.DBGlobal.G_DB.Connect()
        ' Removing every M_SENKA_TANTO row leaves the teacher with no subject; G_TC is rebuilt
        ' from the changed data.
        ComDB.DBGlobal.G_DB.ExecuteParams("DELETE FROM M_SENKA_TANTO")
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "1001")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            Using joken As New PRJ_SINDAN.F_WHERESIN()
                joken.C_TCN = frm.C_TCN
                joken.C_CL = frm.C_CL
                ' Unlike the other condition tests, no JidoId is set here.
                joken.Gaki = 1
                Show(joken)
                Assert.True(Find(Of RadioButton)(joken, "rdbSelect1").Checked)
                For Each name As String In {"chkSubject1", "chkSubject2", "chkSubject3", "chkSubject4"}
                    Dim chk As CheckBox = Find(Of CheckBox)(joken, name)
                    Assert.True(chk.Checked AndAlso chk.Enabled, name)
                Next
                ' OnOkButton must return True, which is what lets printing and Excel go on.
                Assert.True(CBool(Invoke(joken, "OnOkButton")))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 専科の先生（3年算数を受け持ち、自分のクラス 3年1組）でも、成績診断シートの観点別（014）と観点別単元別（029）の
    ''' 学級の箱にそのクラスが出て、児童の算数の評価・到達率・学級平均が出る
    ''' </summary>
    <Fact>
    Public Sub 専科の先生の成績診断シートは受け持つクラスの算数の得点を出す()
        ComDB.DBGlobal.G_DB.Connect()
        ' Every teacher and class row changes together with the two globals below, so the data and
        ' the session agree.
        ComDB.DBGlobal.G_DB.ExecuteParams("UPDATE M_SENSEI SET TeacherKbn = 1")
        ComDB.DBGlobal.G_DB.ExecuteParams("UPDATE M_CLASS SET ClassKbn = 1")
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "1001")
        ComDB.DBGlobal.G_DB.DisConnect(True)
        ' メニューと同じく、専科の先生の（少人数でない）クラス区分
        ComShare.GL.clsGlobal.G_TeacherKbn = 1
        ComShare.GL.clsGlobal.G_ClassKbn = 1

        Using frm As New PRJ_ChartSindan.F_CHARTSINDAN()
            Show(frm)
            Assert.Equal("3年1組", frm.cmbClass.Text)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Dim row As Integer = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "算数")
            ' The values match the homeroom case, since only the teacher and class kinds changed,
            ' not the scores.
            Assert.Equal({"知識・技能", "Ｂ", "77", "78"}, Cells(sheet, row + 1, 0, 3))
        End Using
        Using frm As New PRJ_SINDAN.F_SINDAN()
            Show(frm)
            Assert.Equal("3年1組", frm.cmbClass.Text)
            Assert.Equal({"かけ算", "知識・技能", "A", "80", "73"}, Cells(Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet, 2, 0, 4))
        End Using
    End Sub

    ''' <summary>
    ''' メニューの評価基準の設定（ComSetteiritsu を学級のデータを渡さずに開く）も学級の児童を読み、
    ''' 観点の到達率（A 80%・B 50%）で分けた A・B・C の人数を出す。Excel は保存先に選んだブック（雛形の写し）に
    ''' 教科ごとの観点の到達率と人数を、雛形の見出しの下に書く。
    ''' </summary>
    <Fact>
    Public Sub メニューの評価基準の設定は学級の児童のＡＢＣの人数を出しExcelに書く()
        ComDB.DBGlobal.G_DB.Connect()
        For Each k As Integer In {11, 12}
            ' One row for each of 観点 codes 11 and 12, with RitsuA 80 and RitsuB 50, for term 1 and
            ' subject 3.
            ComDB.DBGlobal.G_DB.ExecuteParams("INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('1001', 2024, 3, 1, 3, ?, 1, 80, 50, 1, 0)", k)
        Next
        ComDB.DBGlobal.G_DB.DisConnect(True)

        ' Opened with no class data handed in, as the menu does.
        Using frm As New ComDialog.ComSetteiritsu()
            Show(frm)
            ' Row 2 of column 2 is the A rate, and column 3 of rows 2 to 4 holds the A, B and C
            ' counts: 90/90 = 100 is A, 70/90 = 77 is B and 20/50 = 40 is C.
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "sprTest").ActiveSheet
            ' 知識・技能の 1学期：鈴木 100%（A）・小野 77%（B）・佐藤 40%（C）
            Assert.Equal({"80", "1", "1", "1"}, {sheet.Cells(2, 2).Text, sheet.Cells(2, 3).Text, sheet.Cells(3, 3).Text, sheet.Cells(4, 3).Text})

            ' Excel：保存先を選ぶと雛形（評価基準の設定2024.xlsx）を写して書く（ダイアログを閉じる時計は止めて保存先に答える）
            Dim file As String = Path.Combine(_Dir, "評価基準の設定・3年.xlsx")
            ' The timer is stopped so the save dialog is answered by SaveFileAs rather than
            ' closed. The handler below closes message boxes itself.
            _Watch.Stop()
            WithDialogs(Sub() ClickButton(frm, "btnExcel"),
                        Sub(f)
                            If f.GetType().Name = "MessageBoxForm" Then f.Close() Else SaveFileAs(f, file)
                        End Sub)
            _Watch.Start()
            Using wb As New ClosedXML.Excel.XLWorkbook(file)
                Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
                ' 算数の行の 2 行下が知識・技能：1学期の A・B の到達率と A・B・C の人数
                Dim r As Integer = ws.Column(1).CellsUsed().First(Function(c) c.GetString() = "算数").Address.RowNumber + 2
                ' Reading down from row r: column 3 holds the A rate 80 and then the B rate 50;
                ' column 4 holds the A, B and C counts.
                Assert.Equal({"知識・技能", "80", "50", "1", "1", "1"}, {ws.Cell(r, 1).GetString(), ws.Cell(r, 3).GetString(), ws.Cell(r + 1, 3).GetString(),
                                                                   ws.Cell(r, 4).GetString(), ws.Cell(r + 1, 4).GetString(), ws.Cell(r + 2, 4).GetString()})
                ' 雛形の見出し：到達率・人数、評価の A、年間
                Assert.Equal({"到達率", "人数", "A（%以上）", "年　間"}, {ws.Cell(r - 1, 3).GetString(), ws.Cell(r - 1, 4).GetString(), ws.Cell(r, 2).GetString(), ws.Cell(r - 2, 9).GetString()})
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 観点別：学年平均の行は、国算の単元の観点の列にも学年の平均（かけ算の知識・技能 40・20・50 で 37）を出す
    ''' </summary>
    <Fact>
    Public Sub 観点別集計表の学年平均は国算の単元の列にも平均を出す()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' 0301 becomes a 国算 unit, and G_TC is rebuilt so the screen sees the change.
        db.ExecuteParams("UPDATE M_TANGEN SET TangenKbn = ? WHERE TangenCd = ?", CInt(ComShare.CS.clsCst.単元区分.国算), "0301")
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(db, ComDB.DBGlobal.G_SY, "1001")
        db.DisConnect(True)
        ' ログインと同じく学級担任のクラス区分（学年平均は通常のクラスから集める）
        ComShare.GL.clsGlobal.G_ClassKbn = 0

        Using frm As New PRJ_SYUKEIKAN.F_SYUKEIKAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._7_集計_観点別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal("かけ算", sheet.Cells(1, 7).Text)
            ' Row 4 is the 学年平均 row. (40 + 20 + 50)/3 = 36.7 shows as 37, so this average is
            ' rounded, while rates such as 70/90 = 77.8 show 77.
            Assert.Equal("37", sheet.Cells(4, 7).Text)
        End Using
    End Sub

    ''' <summary>
    ''' 観点別：学年平均の行は、子観点のコードを持つ得点（知識・技能 11・11）を親の観点の列に集める
    ''' （かけ算 37・わり算 35、観点合計 72、到達率 180/230 で 78）
    ''' </summary>
    <Fact>
    Public Sub 観点別集計表の学年平均は親の観点の列に子観点の得点の平均を出す()
        ' ログインと同じく学級担任のクラス区分（学年平均は通常のクラスから集める）
        ComShare.GL.clsGlobal.G_ClassKbn = 0

        Using frm As New PRJ_SYUKEIKAN.F_SYUKEIKAN()
            frm.MenuNo = ComShare.CS.clsCst.メニューNO._7_集計_観点別
            Show(frm)
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal({"かけ算", "わり算", "観点合計", "到達率"}, Cells(sheet, 1, 7, 10))
            ' わり算 is (30 + 40)/2 = 35 with the absent pupil left out, and 観点合計 72 = 37 + 35. The
            ' rate 78 comes from the raw sums, 180/230 = 78.3, not from 72/90 = 80.
            Assert.Equal({"37", "35", "72", "78"}, Cells(sheet, 4, 7, 10))
        End Using
    End Sub

End Class
