Imports System.IO
Imports System.Windows.Forms
Imports ComDB.DBGlobal
Imports ComLib.DB
Imports ComShare.CS
Imports ComShare.GL.clsGlobal
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports PRJ_NenkanSidoReport
Imports Xunit

''' <summary>
''' 年間指導計画の帳票（016 PRJ_NenkanSidoReport）: 週案で実施した単元の時数を月ごとに並べる月別単元配当表。
''' 呼び出し口は NenkanSidoExcel.月別単元配当表1 / 2（README の例のとおり）。
''' </summary>
Public Class NenkanSidoReportTests
    Implements IDisposable

    ''' <summary>
    ''' Every test gets its own temp folder, which Dispose deletes recursively.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "NenkanSidoReportTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    ''' <summary>
    ''' Set just before each export call; AnswerDialogs reads it to fill in the save dialog.
    ''' </summary>
    Private _ExcelFile As String = String.Empty
    ''' <summary>
    ''' A Windows Forms timer, so it only ticks while a message loop is running, such as inside a
    ''' modal save dialog.
    ''' </summary>
    Private ReadOnly _Watch As New Timer

    Public Sub New()
        ' The Temp subfolder is created because P_TemporaryPath points at it.
        Directory.CreateDirectory(Path.Combine(_Dir, "Temp"))
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ' These values match the rows that ログイン inserts: teacher T01, class T01C01, grade 3.
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_JidoId = String.Empty
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.Path.P_LanDBFlg = False
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ' Excel files are read from the Excel folder beside the test binaries, not from the temp
        ' folder.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = Path.Combine(_Dir, "Temp")
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        _Watch.Interval = 100
        AddHandler _Watch.Tick, AddressOf AnswerDialogs
        _Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>Excel の保存先には _ExcelFile（呼ぶ前に決める）を入れて［保存］</summary>
    Private Sub AnswerDialogs()
        ' The open forms are copied to a list first. Any visible form whose type name is
        ' DialogForm gets the path in _ExcelFile.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.GetType().Name = "DialogForm" Then SaveFileAs(f, _ExcelFile)
        Next
    End Sub

    ''' <summary>
    ''' 3年1組の担任 T01（週案の週は 4月1日～7月28日）。国語（連番 1、標準時数は毎月 8）と算数（連番 3、毎月 5）の
    ''' 教科書の単元を、週案で実施（45分）した: 国語「春のうた」4月 2、「ちいちゃんのかげおくり」5月 2・6月 1、
    ''' 算数「かけ算」4月 1・5月 1、「わり算」6月 2・7月 1（予定の週案は数えない）。行事予定は 4月8日の始業式と
    ''' 4月29日の昭和の日（休日）。
    ''' </summary>
    Private Sub ログイン()
        Dim db As clsDB = NewDB(_Dir, Path.GetFileName(_DBFile), "main.sql")
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
        ' Three terms: April to July, September to December, and January to March.
        db.ExecuteParams("INSERT INTO M_PERIOD (TeacherId, Nendo, Gakisei, JidoSyuuan, Period1F, Period1T, Period2F, Period2T, Period3F, Period3T) VALUES ('T01', 2024, 0, 0, '20240401', '20240731', '20240901', '20241231', '20250101', '20250331')")
        ' Seventeen weeks starting on Monday 1 April 2024. The last Monday is 112 days later, 22
        ' July, and its week ends on Sunday 28 July.
        For Each monday As Date In Enumerable.Range(0, 17).Select(Function(i) New Date(2024, 4, 1).AddDays(7 * i))
            db.ExecuteParams("INSERT INTO M_PERIOD_WEEK (TeacherId, Nendo, WeekF, WeekT, Monday, Sunday) VALUES ('T01', 2024, ?, ?, ?, ?)",
                             monday.ToString("yyyyMMdd"), monday.AddDays(6).ToString("yyyyMMdd"), monday.ToString("yyyyMMdd"), monday.AddDays(6).ToString("yyyyMMdd"))
        Next
        ' Each array holds the sequence number, subject code, name and monthly standard hours.
        For Each s As Object() In {New Object() {1, 1, "国語", 8}, New Object() {3, 3, "算数", 5}}
            db.ExecuteParams("INSERT INTO M_SUBJECT (TeacherId, Nendo, ClassId, SubjectSeqNo, Nen, SubjectCd, SubjectNm, PrintSubNm, Sort, KeiHyojiFlg, SenkaNen, ParentSeqNo, BaseFlg) VALUES ('T01', 2024, 'T01C01', ?, 3, ?, ?, ?, ?, 0, 3, 0, 1)", s(0), s(1), s(2), s(2), s(0))
            ' Default1 and Default2 are four times the monthly hours and Default3 three times;
            ' every Tuki column holds the monthly value. For 国語 that is 32, 32, 24 and then 8 in
            ' each month.
            db.ExecuteParams("INSERT INTO M_JISUU (TeacherId, Nendo, ClassId, Nen, SubjectSeqNo, Default1, Default2, Default3, Tuki1, Tuki2, Tuki3, Tuki4, Tuki5, Tuki6, Tuki7, Tuki8, Tuki9, Tuki10, Tuki11, Tuki12) VALUES ('T01', 2024, 'T01C01', 3, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                             s(0), s(3) * 4, s(3) * 4, s(3) * 3, s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3))
        Next
        ' Each array holds the subject sequence number, unit code, unit name and a number used as
        ' both Sort and RenNo.
        For Each t As Object() In {New Object() {1, "K01", "春のうた", 1}, New Object() {1, "K02", "ちいちゃんのかげおくり", 2}, New Object() {3, "S01", "かけ算", 1}, New Object() {3, "S02", "わり算", 2}}
            db.ExecuteParams("INSERT INTO D_KYOUKASHO_TANGEN (TeacherId, Nendo, KyoukashoTangenCd, TangenNm, Nen, ClassId, SubjectSeqNo, SubjectCd, Gaki, Sort, Jisuu, JisakuFlg, SakujoFlg, RenNo, BunkatuNo) VALUES ('T01', 2024, ?, ?, 3, 'T01C01', ?, ?, 1, ?, 3, 0, 0, ?, 0)",
                             t(1), t(2), t(0), t(0), t(3), t(3))
        Next
        '日付・時限・科目・単元・実施(1)／予定(0)
        Dim lessons As Object()() = {New Object() {"20240408", 1, 1, "K01", 1}, New Object() {"20240409", 1, 1, "K01", 1}, New Object() {"20240408", 2, 3, "S01", 1},
                                     New Object() {"20240510", 1, 1, "K02", 1}, New Object() {"20240513", 1, 1, "K02", 1}, New Object() {"20240510", 2, 3, "S01", 1},
                                     New Object() {"20240603", 1, 1, "K02", 1}, New Object() {"20240604", 2, 3, "S02", 1}, New Object() {"20240605", 2, 3, "S02", 1},
                                     New Object() {"20240701", 2, 3, "S02", 1}, New Object() {"20240702", 2, 3, "S02", 0}}
        ' l(2) serves as both SubjectCd and SubjectSeqNo, because here the codes equal the
        ' sequence numbers (1 and 3). l(4) is YojitsuKbn.
        For Each l As Object() In lessons
            db.ExecuteParams("INSERT INTO M_SYUUAN (TeacherId, Nendo, ClassId, Date, Time, YojitsuKbn, SubjectCd, SubjectSeqNo, TangenCd, TangenNm, Minutes, Kaisuu, Holiday, SubRenNo) VALUES ('T01', 2024, 'T01C01', ?, ?, ?, ?, ?, ?, '', 45, 1, 0, 0)",
                             l(0), l(1), l(4), l(2), l(2), l(3))
        Next
        ' A school-event row on 8 April and a holiday row (KyujitsuFlg 1) on 29 April, which fill
        ' the event column.
        db.ExecuteParams("INSERT INTO M_YOTEI (TeacherId, ClassId, Nendo, Date, Yotei, KyujitsuFlg) VALUES ('T01', 'T01C01', 2024, '20240408', '始業式', 0)")
        db.ExecuteParams("INSERT INTO M_YOTEI (TeacherId, ClassId, Nendo, Date, Yotei, KyujitsuFlg) VALUES ('T01', 'T01C01', 2024, '20240429', '昭和の日', 1)")
        ' The connection is closed before 先生のデータを読む loads the teacher data from the file.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>
    ''' 4月～7月の月別単元配当表: Excel（月横の 1・月縦の 2）には月ごとに単元と実施時数が並び、科目ごとと月ごとの
    ''' 時数・標準時数の合計が入る（行事予定の欄も）。帳票（月縦）のページにも単元と時数と月の合計が載る。
    ''' </summary>
    <Fact>
    Public Sub 月別単元配当表に月ごとの単元と時数と合計が載る()
        ログイン()
        '（README の例のとおり）
        G_DB.Connect()
        ' TCN and CL are built while G_DB is connected, and then the connection is closed again.
        Dim TCN As New ComTeacher.TCN(clsCst.メニューNO.教科担任_教科編集, G_DB, G_SY, G_TC, G_TeacherId, G_Nen, False, True)
        Dim CL As New ComClass.CL(G_DB, G_SY, G_TC, TCN, G_TeacherId, G_ClassId, clsCst.メニューNO.教科担任_教科編集)
        G_DB.DisConnect(True)
        ' Starting the list with Nothing puts the event column first.
        Dim 科目 As New List(Of ComClass.JD_MSUBJECT) From {Nothing}   '先頭の Nothing は行事予定の欄
        科目.AddRange(CL.L_JD_MSUBJECT.LIST)
        Dim 月 As New List(Of Integer) From {4, 5, 6, 7}
        Dim 表記 As ComClass.JISUU_STRING.Enum算出単位 = ComClass.JISUU_STRING.Enum算出単位.分数
        Dim 月横 As String = Path.Combine(_Dir, "月横.xlsx")
        Dim 月縦 As String = Path.Combine(_Dir, "月縦.xlsx")
        Using frm As New Form
            ' The path is set before each call, so the timer answers that call's save dialog with
            ' it.
            _ExcelFile = 月横
            Assert.True(NenkanSidoExcel.月別単元配当表1(frm, TCN, CL, "山田", "1", G_Nen, 科目, 月, False, False, 表記))
            _ExcelFile = 月縦
            Assert.True(NenkanSidoExcel.月別単元配当表2(frm, TCN, CL, "山田", "1", G_Nen, 科目, 月, False, False, 表記))
        End Using

        '空白で区切ったセルの文字
        Dim ws As ClosedXML.Excel.IXLWorksheet = Nothing
        ' The lambda captures the variable ws, so it reads whichever sheet ws holds at the moment
        ' it is called.
        Dim cells As Func(Of String, String()) = Function(a) a.Split(" "c).Select(Function(c) ws.Cell(c).GetString()).ToArray()
        Using wb As New ClosedXML.Excel.XLWorkbook(月横)
            ws = wb.Worksheets.First()
            ' The months start every third column: B, E, H and K.
            Assert.Equal({"２０２４年度 ３年 月別単元配当表", "3年 1組　山田", "４月", "５月", "６月", "７月"}, cells("A1 E1 B4 E4 H4 K4"))
            Assert.Equal({"行事予定", " 8日　始業式", "29日　昭和の日"}, cells("A5 B5 B6"))
            ' N9 is the 国語 total 2+2+1 = 5; O9 is 8 hours × 4 months = 32.
            Assert.Equal({"国語", "春のうた", "2", "ちいちゃんのかげおくり", "2", "ちいちゃんのかげおくり", "1", "5", "32"}, cells("A9 B9 D9 E9 G9 H9 J9 N9 O9"))
            ' The 算数 total is 1+1+2+1 = 5; the July plan row is not counted, and the standard is 5
            ' × 4 = 20.
            Assert.Equal({"算数", "かけ算", "1", "かけ算", "1", "わり算", "2", "わり算", "1", "5", "20"}, cells("A12 B12 D12 E12 G12 H12 J12 K12 M12 N12 O12"))
            ' Monthly actual hours are 3, 3, 3 and 1, which total 10; the standard is 13 a month,
            ' 52 over four months.
            Assert.Equal({"時数", "3", "3", "3", "1", "10", "52"}, cells("A15 B15 E15 H15 K15 N15 O15"))
            Assert.Equal({"13", "13", "13", "13", "52"}, cells("B16 E16 H16 K16 N16"))
        End Using
        Using wb As New ClosedXML.Excel.XLWorkbook(月縦)
            ws = wb.Worksheets.First()
            Assert.Equal({"行事予定", "国語", "算数", "時数", "標準時数"}, cells("B4 C4 F4 I5 J5"))
            Assert.Equal({" 8日　始業式", "春のうた", "2", "かけ算", "1", "3", "13"}, cells("B6 C6 E6 F6 H6 I6 J6"))
            Assert.Equal({"わり算", "1", "1", "13"}, cells("F15 H15 I15 J15"))
            ' Row 18 holds the actual totals and row 19 the standard totals, per subject and for
            ' all subjects.
            Assert.Equal({"5", "5", "10", "52", "32", "20", "52"}, cells("C18 F18 I18 J18 C19 F19 I19"))
        End Using

        '帳票（月縦）: 科目の見出しは ReportHeader、月ごとの行は Detail。単元の行の高さとフォントは呼び出し側が決め、
        '月の合計は LIST_REP_KAMOKU.TotalJisuu（実施・標準）から
        Dim lstKmk As New LIST_REP_KAMOKU
        ' Fills the subjects, units and monthly lesson units that the page then prints.
        lstKmk.SetKamokuInfo(TCN, CL, CL.L_JD_MSUBJECT.LIST)
        lstKmk.SetTangenInfo(TCN, CL)
        lstKmk.SetSyuuanTangen(TCN, CL, 月)
        lstKmk.SetPrintPosition(False)
        ' SelectMany walks the units of every subject, so each unit line gets the same height and
        ' fonts.
        For Each tan As REP_TANGEN In lstKmk.SelectMany(Function(k) k.TANGEN)
            tan.PrintHeight = P_LineHeight
            tan.PrintTangenFont = P_月別単元配当表フォント
            tan.PrintJisuuFont = P_月別単元配当表時数フォント
        Next
        Dim prnMonth As New DIC_REP_MONTH
        prnMonth.SetMonthInfo(TCN)
        Dim texts As List(Of String)
        Using rpt As New SectionReport, dt As New DataTable
            rpt.PageSettings.Orientation = PageOrientation.Landscape
            ' 16.54 by 11.69 inches is A3, printed in landscape.
            rpt.PageSettings.PaperWidth = 16.54!
            rpt.PageSettings.PaperHeight = 11.69!
            ' The header is twice the subject height and holds what lstKmk prints.
            Dim hdr As New ReportHeader With {.Height = P_月縦科目高さ * 2}
            lstKmk.Print(hdr.Controls, False, 0)
            Dim dtl As New Detail With {.CanGrow = False}
            Dim hd As SectionReportModel.TextBox = ReportUnility.CreateTextBox(dtl.Controls, P_月別単元配当表フォント, 0, 0, P_月縦月幅, 0.6!)
            Dim 合計 As SectionReportModel.TextBox() = {ReportUnility.CreateTextBox(dtl.Controls, P_月別単元配当表フォント, lstKmk.PrintX2, 0, P_月別単元配当表合計幅, P_LineHeight),
                                                      ReportUnility.CreateTextBox(dtl.Controls, P_月別単元配当表フォント, lstKmk.PrintX3, 0, P_月別単元配当表合計幅, P_LineHeight)}
            Dim pr As New DIC_PR_月縦(dtl.Controls, lstKmk, 月, False, False)
            rpt.Sections.Add(hdr)
            rpt.Sections.Add(dtl)
            ' One row per month, so the Detail section is formatted once for each of months 4 to
            ' 7.
            dt.Columns.Add("Tuki", GetType(Integer))
            月.ForEach(Sub(m) dt.Rows.Add(m))
            rpt.DataSource = dt
            AddHandler dtl.Format, Sub()
                                       Dim m As Integer = CInt(rpt.Fields("Tuki").Value)
                                       ' Each month is given at least three lines; a month with
                                       ' one unit line still gets 3 × P_LineHeight.
                                       prnMonth(m).PrintH = Math.Max(3, lstKmk.GetMaxLines(m)) * P_LineHeight
                                       dtl.Height = pr.Print(prnMonth, m, lstKmk, hd)
                                       ' total(0) is the actual total and total(1) the standard;
                                       ' only the standard is multiplied by 45 before formatting.
                                       Dim total As Decimal() = lstKmk.TotalJisuu(CL, m)
                                       合計(0).Text = New ComClass.JISUU_STRING(total(0)).OneLine
                                       合計(1).Text = New ComClass.JISUU_STRING(total(1) * 45).OneLine
                                   End Sub
            ' After Run, the texts on page 0 are grouped by their top edge rounded to 2 decimals
            ' and joined from left to right.
            rpt.Run()
            '行（上から）ごとに左から並べた文字
            texts = rpt.Document.Pages(0).Items.OfType(Of PageText)().GroupBy(Function(t) Math.Round(t.Bounds.Top, 2)).OrderBy(Function(g) g.Key) _
                .Select(Function(g) String.Join(",", g.OrderBy(Function(t) t.Bounds.Left).Select(Function(t) t.Text.Replace(vbCrLf, "/")))).ToList()
        End Using
        ' July shows only わり算 1, because the 2 July lesson is a plan row and is not counted.
        Assert.Equal({"国語,算数", "時数,標準時数", "単元,時,単元,時",
                      "４/月,春のうた,2,かけ算,1,3,13", "５/月,ちいちゃんのかげおくり,2,かけ算,1,3,13",
                      "６/月,ちいちゃんのかげおくり,1,わり算,2,3,13", "７/月,わり算,1,1,13"}, texts)
    End Sub

End Class
