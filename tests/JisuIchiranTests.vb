Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 時数一覧表（027 PRJ_JisuIchiran.F_JisuHyo）: 週案の実施時数を科目ごとに、標準時数と並べて月・学期・年間で出す。
''' </summary>
Public Class JisuIchiranTests
    Implements IDisposable

    ''' <summary>
    ''' Every file lives under a per-test temp folder; the Excel path is what AnswerDialogs types
    ''' into the save dialog.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "JisuIchiranTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _ExcelFile As String = Path.Combine(_Dir, "時数一覧表.xlsx")
    ''' <summary>
    ''' A Windows Forms Timer ticks on the UI thread whenever messages are pumped, by DoEvents or a
    ''' modal dialog's loop. That lets dialogs opened by a button click be answered while the test
    ''' is blocked in Click.
    ''' </summary>
    Private ReadOnly _Watch As New Timer
    ''' <summary>
    ''' AnswerDialogs stores this when the print viewer appears; the print test reads it after the
    ''' form is gone.
    ''' </summary>
    Private _Report As GrapeCity.ActiveReports.SectionReport = Nothing

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(_Dir, "Temp"))
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_LanDBFlg = False
        ' All database paths point at the one test file, so the data written in ログイン is what the
        ' form reads.
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ' Excel templates are expected beside the test binaries.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = Path.Combine(_Dir, "Temp")
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        _Watch.Interval = 100
        AddHandler _Watch.Tick, AddressOf AnswerDialogs
        _Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer goes first so no tick touches forms during teardown.
        _Watch.Dispose()
        ' The global connection opened by the form is closed before the folder is deleted; an open
        ' SQLite file would stop Directory.Delete on Windows.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ' Restores the global for anything that runs after this class.
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' 印刷・Excel の設定は選んだクラスのまま OK、印刷プレビューは出た帳票を取っておいて閉じる、
    ''' Excel の保存先には _ExcelFile を入れて［保存］
    ''' </summary>
    Private Sub AnswerDialogs()
        ' OpenForms is copied to a list because closing the viewer inside the loop would change
        ' the collection being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            ' The save dialog is matched by type name. It is tested before the Modal check, so it
            ' is answered whether or not Modal is set.
            If f.GetType().Name = "DialogForm" Then
                SaveFileAs(f, _ExcelFile)
            ElseIf Not f.Modal Then
                Continue For
            ElseIf TypeOf f Is PRJ_JisuIchiran.F_WHERE Then
                Click(Find(Of Control)(f, "btnOK"))
            ElseIf TypeOf f Is ComReport.ComViewer Then
                ' The report is kept before closing, since the viewer is the only place it can be
                ' reached.
                _Report = CType(f, ComReport.ComViewer).Report
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' 3年1組の担任 T01（1学期 4月～7月）。科目は国語（連番 1）と算数（連番 3）で、標準時数は国語が毎月 8 時間・
    ''' 学期 32・32・24 時間、算数が毎月 5 時間・学期 20・20・15 時間。
    ''' 4月・5月の週案の実施（45分）は国語 3 時間、算数 2 時間（予定は数えない）。
    ''' </summary>
    Private Sub ログイン()
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
        db.ExecuteParams("INSERT INTO M_PERIOD (TeacherId, Nendo, Gakisei, JidoSyuuan, Period1F, Period1T, Period2F, Period2T, Period3F, Period3T) VALUES ('T01', 2024, 0, 0, '20240401', '20240731', '20240901', '20241231', '20250101', '20250331')")
        ' Each entry is {SubjectSeqNo and Sort, SubjectCd, name, monthly standard hours}.
        For Each s As Object() In {New Object() {1, 1, "国語", 8}, New Object() {3, 3, "算数", 5}}
            db.ExecuteParams("INSERT INTO M_SUBJECT (TeacherId, Nendo, ClassId, SubjectSeqNo, Nen, SubjectCd, SubjectNm, PrintSubNm, Sort, KeiHyojiFlg, ParentSeqNo, BaseFlg) VALUES ('T01', 2024, 'T01C01', ?, 3, ?, ?, ?, ?, 0, 0, 1)", s(0), s(1), s(2), s(2), s(0))
            ' Term standards are 4, 4 and 3 months of the monthly figure: 国語 8 gives 32, 32, 24;
            ' 算数 5 gives 20, 20, 15.
            db.ExecuteParams("INSERT INTO M_JISUU (TeacherId, Nendo, ClassId, Nen, SubjectSeqNo, Default1, Default2, Default3, Tuki1, Tuki2, Tuki3, Tuki4, Tuki5, Tuki6, Tuki7, Tuki8, Tuki9, Tuki10, Tuki11, Tuki12) VALUES ('T01', 2024, 'T01C01', 3, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                             s(0), s(3) * 4, s(3) * 4, s(3) * 3, s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3), s(3))
        Next
        ' Each entry is {Date, Time, subject (used as both code and seq no), YojitsuKbn}. The 5/11
        ' row has YojitsuKbn 0 and is not counted, so 国語 has 3 done (4/8, 4/9, 5/10) and 算数 has 2
        ' (4/8, 5/10).
        Dim lessons As Object()() = {New Object() {"20240408", 1, 1, 1}, New Object() {"20240408", 2, 3, 1}, New Object() {"20240409", 1, 1, 1},
                                     New Object() {"20240510", 1, 1, 1}, New Object() {"20240510", 2, 3, 1}, New Object() {"20240511", 1, 3, 0}}
        For Each l As Object() In lessons
            db.ExecuteParams("INSERT INTO M_SYUUAN (TeacherId, Nendo, ClassId, Date, Time, YojitsuKbn, SubjectCd, SubjectSeqNo, Minutes, Kaisuu, Holiday, SubRenNo) VALUES ('T01', 2024, 'T01C01', ?, ?, ?, ?, ?, 45, 1, 0, 0)", l(0), l(1), l(3), l(2), l(2))
        Next
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>パネルの prmRow 行目のラベル（名前の後ろに行番号）の文字。分数の改行は / にする</summary>
    Private Shared Function Row(ByVal prmPanel As Control, ByVal prmRow As Integer, ByVal ParamArray prmNames As String()) As String
        ' For example, Row(p1, 0, m) joins Mlblhyou0…Mlblsintyoku0 into "32,3,29,9%".
        Return String.Join(",", prmNames.Select(Function(n) prmPanel.Controls(n & prmRow).Text.Replace(vbCrLf, "/")))
    End Function

    ''' <summary>
    ''' 時数一覧表を開くと、1学期の月（4月～7月）・学期・年間の標準時数・実施時数・残り・進捗率が
    ''' 科目ごとに並び、合計の行は科目の和になる（予定の週案は実施に数えない）
    ''' </summary>
    <Fact>
    Public Sub 科目ごとの実施時数を標準時数と並べ月学期年間で出す()
        ログイン()
        Using frm As New PRJ_JisuIchiran.F_JisuHyo
            frm.Show()
            Application.DoEvents()
            ' G_Gaki 1 with Period1 from 20240401 to 20240731 sets the month range to April–July.
            Assert.Equal({"4月", "7月"}, {Find(Of ComboBox)(frm, "cmbFromMonth").Text, Find(Of ComboBox)(frm, "cmbToMonth").Text})
            Dim p1 As Control = Find(Of Control)(frm, "panGlaff1")
            Dim p2 As Control = Find(Of Control)(frm, "panGlaff2")
            Dim p3 As Control = Find(Of Control)(frm, "panGlaff3")
            ' Only two subjects exist, so the third row label stays empty.
            Assert.Equal({"国語", "算数", ""}, {0, 1, 2}.Select(Function(i) p1.Controls("lblsbj" & i).Text).ToArray())
            Dim m As String() = {"Mlblhyou", "Mlblzissi", "Mlblnokori", "Mlblsintyoku"}
            Dim g As String() = {"Glblhyou", "Glblzissi", "Glblnokori", "Glblsintyoku"}
            ' 国語: 8×4 = 32 standard, 3 done, 32−3 = 29 left, 3/32 = 9.375% shown as 9%. 算数: 20, 2,
            ' 18, 2/20 = 10%.
            Assert.Equal({"32,3,29,9%", "20,2,18,10%"}, {Row(p1, 0, m), Row(p1, 1, m)})
            Assert.Equal({"32,3,29,9%", "20,2,18,10%"}, {Row(p2, 0, g), Row(p2, 1, g)})
            ' Yearly: 国語 32+32+24 = 88, 3/88 ≈ 3.4% shows 3%. 算数 20+20+15 = 55, 2/55 ≈ 3.6% also
            ' expects 3%, so the fraction is dropped, not rounded.
            Assert.Equal({"88,3,85,3%", "55,2,53,3%"}, {Row(p3, 0, g), Row(p3, 1, g)})
            ' Each total row holds standard, done and left: month and term are 32+20 = 52, 3+2 =
            ' 5, 47; year is 88+55 = 143, 5, 138.
            Assert.Equal({"52", "5", "47", "52", "5", "47", "143", "5", "138"},
                         {"MlblSou", "GlblSou", "NlblSou"}.SelectMany(Function(n) {0, 1, 2}.Select(Function(i) Find(Of Control)(frm, n & i).Text)).ToArray())
        End Using
    End Sub

    ''' <summary>ホイールでどのグラフを動かしても、月・学期・年間の 3 つのグラフとスクロールバーが同じ位置になる</summary>
    <Fact>
    Public Sub ホイールで動かすと三つのグラフがそろって動く()
        ログイン()
        Using frm As New PRJ_JisuIchiran.F_JisuHyo
            frm.Show()
            Application.DoEvents()
            Dim p2 As Panel = Find(Of Panel)(frm, "panGlaff2")
            ' OnMouseWheel is protected, so it is called through reflection. A delta of −240 is
            ' two 120-unit notches downward.
            GetType(Control).GetMethod("OnMouseWheel", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p2, {New MouseEventArgs(MouseButtons.None, 0, 5, 5, -240)})
            Application.DoEvents()
            Dim pos As Integer = p2.VerticalScroll.Value
            ' A non-zero position shows a scroll really happened, so the equality below cannot
            ' pass with everything still at 0.
            Assert.True(pos > 0)
            Assert.Equal({pos, pos, pos, pos, pos},
                         {Find(Of Panel)(frm, "panGlaff1").VerticalScroll.Value, Find(Of Panel)(frm, "panGlaff3").VerticalScroll.Value,
                          Find(Of ScrollBar)(frm, "vsbTime").Value, Find(Of ScrollBar)(frm, "vsbTime2").Value, Find(Of ScrollBar)(frm, "vsbTime3").Value})
        End Using
    End Sub

    ''' <summary>印刷: 選んだクラスの帳票に科目ごとの月・学期・年間の時数が入る</summary>
    <Fact>
    Public Sub 印刷の帳票は科目ごとの時数を持つ()
        ログイン()
        Using frm As New PRJ_JisuIchiran.F_JisuHyo
            frm.Show()
            Application.DoEvents()
            ' The click opens F_WHERE, which the timer OKs, then the viewer, which the timer
            ' captures and closes.
            Click(Find(Of Control)(frm, "btnPrint"))
        End Using
        Assert.NotNull(_Report)
        ' One selected class gives one data row; the columns carry the subject's position as a
        ' suffix.
        Dim dr As DataRow = CType(_Report.DataSource, DataTable).Rows.Cast(Of DataRow)().Single()
        Assert.Equal({"国語", "32", "3", "29", "32", "88", "3"}, {"Subject1", "MHyouzyun1", "MZissi1", "MNokori1", "GHyouzyun1", "NHyouzyun1", "NZissi1"}.Select(Function(c) dr(c).ToString()).ToArray())
        Assert.Equal({"算数", "20", "2"}, {"Subject2", "MHyouzyun2", "MZissi2"}.Select(Function(c) dr(c).ToString()).ToArray())
    End Sub

    ''' <summary>Excel: 保存先に雛形を写し、クラスのシートに科目名と時数を書く</summary>
    <Fact>
    Public Sub Excelに科目ごとの時数を書き出す()
        ログイン()
        Using frm As New PRJ_JisuIchiran.F_JisuHyo
            frm.Show()
            Application.DoEvents()
            ' The timer OKs F_WHERE, then answers the save dialog with _ExcelFile.
            Click(Find(Of Control)(frm, "btnExcel"))
        End Using
        Using wb As New ClosedXML.Excel.XLWorkbook(_ExcelFile)
            ' The class sheet is expected last in the workbook.
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Last()
            ' Subject blocks start at rows 9 and 13, four rows apart.
            Assert.Equal({"国語", "算数"}, {ws.Cell("B9").GetString(), ws.Cell("B13").GetString()})
            Assert.Equal({"32", "3", "29", "32", "88", "3"}, {"D9", "E9", "F9", "BG9", "DJ9", "DK9"}.Select(Function(a) ws.Cell(a).GetString()).ToArray())
            ' Row 169 is the 総計 row, holding the same sums as the screen: 52, 5 and 143.
            Assert.Equal({"総計", "52", "5", "143"}, {"B169", "D169", "E169", "DJ169"}.Select(Function(a) ws.Cell(a).GetString()).ToArray())
        End Using
    End Sub

End Class
