Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

' 画面のテストは共有のグローバル（G_DB・G_TC・G_ClassId など）を使うので、並べて走らせない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 児童の記録の画面（019 成長の記録【道徳】、023 外国語活動、026 身体＆体力の記録、030 総合的な学習の時間）を、
''' 出荷する SQL から作った年度データベースで開いて確かめる。入力は画面の欄・グリッドに入れ、保存は
''' 「メニューに戻る」で行い、開き直して読み込めることを見る。メッセージは出さない（G_ShowMessage = False）。
''' </summary>
Public Class RecordsTests
    Implements IDisposable

    ''' <summary>
    ''' The folder is unique to each test instance and doubles as the temp path, so saved Excel
    ''' files are deleted along with the database.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "RecordsTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")

    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ' Excel templates are read from the Excel folder copied next to the test binaries.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = _Dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

#Region "準備"

    ''' <summary>
    ''' 3年1組の担任 T01（三学期制）と児童 2 人（男・女）のデータベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く
    ''' </summary>
    Private Sub ログイン(ByVal ParamArray prmRows As Object()())
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei, NiniHanei, Security) VALUES (?, ?, ?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0, 0, 0)
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
        ' Each entry is JidoId, the number used for both MeiboNo and SyusekiNo, the name, and Sex.
        ' So the first child is male and listed first, and the second is female and listed second.
        For Each p As Object() In {New Object() {"T010001", 1, "佐藤 はると", "1"}, New Object() {"T010002", 2, "小野 さくら", "2"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex, TenFlg) VALUES (?, ?, ?, ?, ?, ?, 0)", p(0), 2024, "T01C01", p(2), "", p(3))
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C01", "T01C01", p(0), p(1), p(1))
        Next
        ' Each extra row starts with an SQL string followed by its parameters. For example, {sql,
        ' "T01", 2024, 3, 1, 1, "K01", "きまりを守る"} runs sql with the last seven values.
        For Each row As Object() In prmRows
            db.ExecuteParams(CStr(row(0)), row.Skip(1).ToArray())
        Next
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>保存された D_JIDO_INFO（1学期）の列の値</summary>
    Private Function Saved(ByVal prmTable As String, ByVal prmColumn As String, ByVal prmJidoId As String, ByVal prmGaki As Integer) As String
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        Try
            ' The column and table are pasted into the SQL text, and only the key values are
            ' parameters.
            Using dt As DataTable = db.FillParams("SELECT " & prmColumn & " FROM " & prmTable & " WHERE JidoId = ? AND Gaki = ?", prmJidoId, prmGaki)
                ' If there is no row, the function returns Nothing. Otherwise it returns the first
                ' column as text, and a DBNull comes back as an empty string.
                If dt.Rows.Count = 0 Then Return Nothing
                Return dt.Rows(0)(0).ToString
            End Using
        Finally
            db.DisConnect(True)
        End Try
    End Function

    ''' <summary>画面のコントロール（名前で）</summary>
    Private Shared Function C(ByVal frm As Control, ByVal prmName As String) As Control
        Return Find(Of Control)(frm, prmName)
    End Function

    Private Shared Function Lst(ByVal frm As Control) As ComControl.ComListJido
        Return Find(Of ComControl.ComListJido)(frm, "lstJido")
    End Function

    ''' <summary>画面の Private の手続きを呼ぶ</summary>
    Private Shared Function Invoke(ByVal obj As Object, ByVal prmName As String, ByVal ParamArray prmArgs As Object()) As Object
        ' The first method whose name and argument count match is chosen, including private ones.
        ' Exceptions thrown inside it arrive wrapped in a TargetInvocationException.
        Dim m As MethodInfo = obj.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(x) x.Name = prmName AndAlso x.GetParameters().Length = prmArgs.Length)
        Return m.Invoke(obj, prmArgs)
    End Function

    Private Shared Function GetField(ByVal obj As Object, ByVal prmName As String) As Object
        ' Only instance non-public fields are searched.
        Return obj.GetType().GetField(prmName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(obj)
    End Function

    ''' <summary>保存先を選ぶ画面（SaveFileDialog）で prmFile を入れて保存を押す</summary>
    Private Shared Sub SaveAs(ByVal dlg As Form, ByVal prmFile As String)
        ' The file-name box is found because it already shows the suggested .xlsx name. The full
        ' path then replaces that name.
        Dim name As ComboBox = dlg.Controls.OfType(Of ComboBox)().First(Function(x) x.Text.EndsWith(".xlsx"))
        name.Text = prmFile
        ' The button is found by its "Save" caption, so this depends on the dialog's text.
        dlg.Controls.OfType(Of Button)().First(Function(x) x.Text = "Save").PerformClick()
    End Sub

    ''' <summary>Excel ファイルのセルの値（文字）</summary>
    Private Shared Function ExcelCell(ByVal prmFile As String, ByVal prmSheet As Integer, ByVal prmAddress As String) As String
        Dim xls As New ComControl.ComExcel()
        xls.OpenBookSyoshiki(prmFile, String.Empty)
        Try
            xls.SheetNo = prmSheet
            Return CStr(xls.Cell(prmAddress).Value)
        Finally
            ' The book is closed without saving in Finally, even when the cell read throws.
            xls.CloseBookSyoshiki(False)
        End Try
    End Function

    ''' <summary>帳票のページに書かれた文字</summary>
    Private Shared Function PageTexts(ByVal prmReport As GrapeCity.ActiveReports.SectionReport) As List(Of String)
        ' The texts from every page are flattened in page order, so a test can only check whether
        ' a text appears, not where.
        Return prmReport.Document.Pages.Cast(Of GrapeCity.ActiveReports.Document.Section.Page)().
            SelectMany(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)()).
            Select(Function(t) t.Text).ToList()
    End Function

#End Region

#Region "026 身体＆体力の記録"

    Private Shared Function OpenJidouBody() As PRJ_JidouBody.F_JidouBody
        Dim frm As New PRJ_JidouBody.F_JidouBody
        frm.Show()
        ' DoEvents lets Load and the other queued messages run, so the fields and the child list
        ' are filled before the test reads them.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>体力テストの記録を欄に入れ、欄を離れたときと同じく得点を計算させる</summary>
    Private Shared Sub 体力を入れる(ByVal frm As PRJ_JidouBody.F_JidouBody, ByVal ParamArray prmValues As String())
        ' The 15 boxes take the values in this order: right grip twice, left grip twice, sit-ups,
        ' two forward bends, two side steps, shuttle run, 50 m, two standing jumps, and two
        ' throws.
        Dim names As String() = {"txtTai11R", "txtTai12R", "txtTai11L", "txtTai12L", "txtTai2", "txtTai31", "txtTai32", "txtTai41", "txtTai42", "txtTai5", "txtTai6", "txtTai71", "txtTai72", "txtTai81", "txtTai82"}
        For i As Integer = 0 To names.Length - 1
            Find(Of Control)(frm, names(i)).Text = prmValues(i)
        Next
        ' A single validating call on the last box is used. The score test then reads every score
        ' label, total and grade after it.
        Invoke(frm, "txtTai_Validating", Find(Of Control)(frm, "txtTai82"), New System.ComponentModel.CancelEventArgs())
    End Sub

    ''' <summary>
    ''' 二人の身体・体力の記録を入れて「メニューに戻る」で保存し、開き直すとそれぞれの記録が出る
    ''' </summary>
    <Fact>
    Public Sub 身体体力の記録は二人分保存され開き直すと出る()
        ログイン()

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            ' The form opens on the first child in roll order.
            Assert.Equal("T010001", Lst(frm).SelectedValue)
            C(frm, "txtHight").Text = "130.5"
            C(frm, "txtEyeR").Text = "1.2"
            C(frm, "txtSMemo").Text = "給食をよく食べる"
            体力を入れる(frm, "20", "22", "18", "19", "12", "30", "31", "40", "41", "35", "9.5", "150", "148", "25", "27")
            Lst(frm).SelectedValue = "T010002"
            Application.DoEvents()
            ' After switching to the second child, the height box is blank. This shows the first
            ' child's values were not carried over.
            Assert.Equal(String.Empty, C(frm, "txtHight").Text)
            C(frm, "txtHight").Text = "128.0"
            C(frm, "txtSMemo").Text = "走るのが速い"
            ' Closing the form through the menu button is what saves both children's records.
            Click(frm.btnClose)
        End Using

        Assert.Equal("130.5", Saved("D_JIDO_INFO", "Hight", "T010001", 1))
        Assert.Equal("1.2", Saved("D_JIDO_INFO", "EyeR", "T010001", 1))
        Assert.Equal("9.5", Saved("D_JIDO_INFO", "Tai6", "T010001", 1))
        Assert.Equal("走るのが速い", Saved("D_JIDO_INFO", "SMemo", "T010002", 1))

        ログインし直す()
        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            Assert.Equal("130.5", C(frm, "txtHight").Text)
            Assert.Equal("給食をよく食べる", C(frm, "txtSMemo").Text)
            ' The value 150 is the first standing-jump entry, and it was stored and reloaded as
            ' typed.
            Assert.Equal("150", C(frm, "txtTai71").Text)
            Lst(frm).SelectedValue = "T010002"
            Application.DoEvents()
            Assert.Equal("128.0", C(frm, "txtHight").Text)
            Assert.Equal("走るのが速い", C(frm, "txtSMemo").Text)
        End Using
    End Sub

    ''' <summary>保存したデータベースで、ログインと同じく G_SY・G_TC を読み直す</summary>
    Private Sub ログインし直す()
        ' This reads the saved database back into G_SY and G_TC without recreating it, so the next
        ' form opening sees only what was saved.
        ComDB.DBGlobal.G_DB.Connect(_DBFile, False)
        ComDB.DBGlobal.G_SY = New TaldeLix.SY(ComDB.DBGlobal.G_DB)
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, "T01")
        ComDB.DBGlobal.G_DB.DisConnect(True)
    End Sub

    ''' <summary>
    ''' 体力テストの 8 種目の記録は基準で得点になり（握力は左右のよい方の平均）、合計が 3 年の基準で総合評価になる。
    ''' 基準は main.sql の新体力テストの表（得点 M_TAIRYOKU1、総合評価 M_TAIRYOKU2 の 3 年は 8 歳）
    ''' </summary>
    <Fact>
    Public Sub 体力テストの記録は基準で得点と総合評価になる()
        ログイン()

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            ' 男子（6～11歳の表）：握力 右 8・7、左 6・8 → よい方 8 と 8 の平均 8 → 3点。上体起こし 10 → 4点、
            ' 長座体前屈 28 → 5点、反復横とび 36 → 6点、シャトルラン 50 → 7点、50m 走 8.6秒 → 8点、立ち幅とび 185 → 9点、
            ' ソフトボール 41 → 10点
            体力を入れる(frm, "8", "7", "6", "8", "10", "27", "28", "35", "36", "50", "8.6", "180", "185", "41", "38")
            ' The best right grip is 8 and the best left grip is 8, and their average of 8 is what
            ' goes into the box.
            Assert.Equal("8", C(frm, "txtTai1").Text)
            Assert.Equal({"3", "4", "5", "6", "7", "8", "9", "10"},
                         {C(frm, "lblTai1Val").Text, C(frm, "lblTai2Val").Text, C(frm, "lblTai3Val").Text, C(frm, "lblTai4Val").Text, C(frm, "lblTai5Val").Text, C(frm, "lblTai6Val").Text, C(frm, "lblTai7Val").Text, C(frm, "lblTai8Val").Text})
            ' The eight points 3 through 10 add up to 52.
            Assert.Equal("52", C(frm, "lblTaiVal").Text)
            ' 8 歳の B は 46～52、A は 53 以上
            Assert.Equal("Ｂ", C(frm, "lblTaisou").Text)
            ' 上体起こし 12 → 5点で合計 53
            C(frm, "txtTai2").Text = "12"
            ' Raising sit-ups from 10 to 12 gives 5 points instead of 4, so the total becomes 53
            ' and moves up one grade.
            Invoke(frm, "txtTai_Validating", C(frm, "txtTai2"), New System.ComponentModel.CancelEventArgs())
            Assert.Equal("53", C(frm, "lblTaiVal").Text)
            Assert.Equal("Ａ", C(frm, "lblTaisou").Text)

            ' 一つでも記録がなければ「未」
            C(frm, "txtTai5").Text = String.Empty
            ' Clearing one event leaves the total without a grade, so the grade label shows 未.
            Invoke(frm, "txtTai_Validating", C(frm, "txtTai5"), New System.ComponentModel.CancelEventArgs())
            Assert.Equal("未", C(frm, "lblTaisou").Text)
            Click(frm.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' 一括入力：身体情報・体力情報の表に二人分を入れ、「メニューに戻る」で保存すると個人の画面に出る
    ''' </summary>
    <Fact>
    Public Sub 一括入力の表の記録は保存され個人の画面に出る()
        ログイン()

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            ' The second delegate receives the modal bulk-input dialog that the first delegate
            ' opens.
            WithDialogs(Sub() Click(C(frm, "btnAllInput")),
                        Sub(dlg)
                            Dim ikkatsu As PRJ_JidouBody.F_Ikkatsu = CType(dlg, PRJ_JidouBody.F_Ikkatsu)
                            Dim body As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(ikkatsu, "FpSpread1").ActiveSheet
                            Dim tai As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(ikkatsu, "FpSpread2").ActiveSheet
                            ' 見出し 3 行の下に名簿順
                            Assert.Equal("佐藤 はると", body.Cells(3, 1).Text)
                            Assert.Equal("小野 さくら", body.Cells(4, 1).Text)
                            ' Column 6 of the body sheet is height. Values go into the cells of
                            ' the rows for the first and second child.
                            body.Cells(3, 6).Value = "131.0"
                            body.Cells(4, 6).Value = "127.5"
                            body.Cells(4, 15).Value = "元気"
                            tai.Cells(3, 13).Value = "9.8"
                            tai.Cells(4, 7).Value = "18"
                            ' Closing the bulk dialog writes its values back, which is why the
                            ' open child's fields already show them below.
                            Click(ikkatsu.btnClose)
                        End Sub)
            Assert.Equal("131.0", C(frm, "txtHight").Text)
            Lst(frm).SelectedValue = "T010002"
            Application.DoEvents()
            Assert.Equal("127.5", C(frm, "txtHight").Text)
            Assert.Equal("元気", C(frm, "txtSMemo").Text)
            Assert.Equal("18", C(frm, "txtTai2").Text)
            Click(frm.btnClose)
        End Using

        Assert.Equal("9.8", Saved("D_JIDO_INFO", "Tai6", "T010001", 1))
        Assert.Equal("127.5", Saved("D_JIDO_INFO", "Hight", "T010002", 1))
    End Sub

    ''' <summary>
    ''' 印刷（全員・体力の記録）：ページに児童ごとの記録・得点合計・総合評価が出る
    ''' </summary>
    <Fact>
    Public Sub 体力の記録の印刷のページに記録と総合評価が出る()
        ログイン()

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            体力を入れる(frm, "8", "7", "6", "8", "10", "27", "28", "35", "36", "50", "8.6", "180", "185", "41", "38")
            ' These are the form's private print settings, changed in place so ProcPrint uses them
            ' without showing the settings dialog. The two values chosen select the report this
            ' test describes.
            Dim p As ComTeacher.TC_PRINT_DEFAULT = CType(GetField(frm, "_TC_PRINT_DEFAULT"), ComTeacher.TC_PRINT_DEFAULT)
            p.S01 = "2"
            p.S04 = "2"
            Dim texts As List(Of String) = Nothing
            WithDialogs(Sub() Invoke(frm, "ProcPrint"),
                        Sub(dlg)
                            Dim viewer As ComReport.ComViewer = CType(dlg, ComReport.ComViewer)
                            ' The texts are collected before the viewer is closed, because the
                            ' report belongs to the viewer.
                            texts = PageTexts(viewer.Report)
                            viewer.Close()
                        End Sub)
            Assert.Contains("体力の記録", texts)
            Assert.Contains("3年1組", texts)
            Assert.Contains("佐藤 はると", texts)
            Assert.Contains("小野 さくら", texts)
            Assert.Contains("8.6", texts)
            ' The total 52 and grade Ｂ come from the same entries as in the score test.
            Assert.Contains("52", texts)
            Assert.Contains("Ｂ", texts)
            Click(frm.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' Excel（全員・体力の記録）：表の 5 行目から児童ごとに記録・得点合計・総合評価が入る
    ''' </summary>
    <Fact>
    Public Sub 体力の記録のExcelのセルに記録と総合評価が入る()
        ログイン()
        Dim file As String = Path.Combine(_Dir, "体力の記録.xlsx")

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            体力を入れる(frm, "8", "7", "6", "8", "10", "27", "28", "35", "36", "50", "8.6", "180", "185", "41", "38")
            Dim p As ComTeacher.TC_PRINT_DEFAULT = CType(GetField(frm, "_TC_PRINT_DEFAULT"), ComTeacher.TC_PRINT_DEFAULT)
            p.S01 = "2"
            p.S04 = "2"
            ' The save dialog is answered with the file path in the test folder, and the book is
            ' then read from that path.
            WithDialogs(Sub() Invoke(frm, "ProcExcel"), Sub(dlg) SaveAs(dlg, file))
            Click(frm.btnClose)
        End Using

        Assert.Equal("3年1組", ExcelCell(file, 0, "H1"))
        Assert.Equal("佐藤 はると", ExcelCell(file, 0, "B5"))
        ' Row 5 is the first child. C holds the grip average 8, N holds the 50 m time, S holds the
        ' total and T holds the grade. Row 6 is the next child.
        Assert.Equal("8", ExcelCell(file, 0, "C5"))
        Assert.Equal("8.6", ExcelCell(file, 0, "N5"))
        Assert.Equal("52", ExcelCell(file, 0, "S5"))
        Assert.Equal("Ｂ", ExcelCell(file, 0, "T5"))
        Assert.Equal("小野 さくら", ExcelCell(file, 0, "B6"))
    End Sub

    ''' <summary>年齢：生年月日から今日の満年齢と、年度の 4 月 1 日現在の年齢（誕生日の前日までは 1 つ下）</summary>
    <Fact>
    Public Sub 年齢は生年月日から四月一日現在で数える()
        ログイン()

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            ' 2015年4月2日生まれは 2024年4月1日にまだ 8 歳、4月1日生まれは 9 歳
            C(frm, "txtSeinen").Text = "2015"
            C(frm, "txtSeituki").Text = "4"
            C(frm, "txtSeihi").Text = "2"
            ' ControlAge is called directly instead of waiting for an input event, so each
            ' birth-date change is measured right away.
            Invoke(frm, "ControlAge")
            ' With year 2015, month 4 and day 2, the birthday falls after the cutoff of day 1 of
            ' month 4, so the age at that cutoff in 2024 is 8.
            Assert.Equal("8", C(frm, "lblAge2").Text)
            C(frm, "txtSeihi").Text = "1"
            Invoke(frm, "ControlAge")
            Assert.Equal("9", C(frm, "lblAge2").Text)
            Dim today As Date = Date.Today
            ' The birthday at this point is month 4, day 1. One year is subtracted only while
            ' today is still before April, because Day < 1 can never be true.
            Dim expected As Integer = today.Year - 2015 - If(today.Month < 4 OrElse (today.Month = 4 AndAlso today.Day < 1), 1, 0)
            Assert.Equal(expected.ToString, C(frm, "lblAge1").Text)
            ' 生年月日が揃わなければ出さない
            C(frm, "txtSeihi").Text = String.Empty
            Invoke(frm, "ControlAge")
            ' With the day empty, the age as of the cutoff is cleared rather than computed.
            Assert.Equal(String.Empty, C(frm, "lblAge2").Text)
            Click(frm.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' 総合評価の設定：開くと 3 年（8 歳）の新体力テストの基準が出る。B が A 以上のまま OK を押すと B の欄に留まり
    ''' （押したマウスを OK ボタンが掴んだままにしない）、B を直して OK を押すと閉じ、「メニューに戻る」で基準が保存される
    ''' </summary>
    <Fact>
    Public Sub 総合評価の設定は誤りを直すとOKで保存される()
        ログイン()
        Dim opened As String() = Nothing

        Using frm As PRJ_JidouBody.F_JidouBody = OpenJidouBody()
            ' The button for the overall-grade settings is used with the second tab selected.
            CType(C(frm, "TabControl1"), TabControl).SelectedIndex = 1
            WithDialogs(Sub() Click(C(frm, "btnHyokaFnc")),
                        Sub(dlg)
                            ' The starting values are captured for the assert after the form
                            ' closes, which checks that they came from the 3rd-grade (age 8)
                            ' standard.
                            opened = {C(dlg, "txtUpperA").Text, C(dlg, "txtUpperB").Text, C(dlg, "txtUpperC").Text, C(dlg, "txtUpperD").Text, C(dlg, "lblUpperE").Text}
                            C(dlg, "txtUpperA").Text = "50"
                            C(dlg, "txtUpperB").Select()
                            C(dlg, "txtUpperB").Text = "60"
                            ' OK の上でマウスを押す（離す方は B の誤りのメッセージが受け取る）
                            Dim ok As Control = C(dlg, "btnOK")
                            ' The mouse-down message is fed straight to the button's WndProc, so
                            ' B's validation runs and shows its error before any mouse-up arrives.
                            Invoke(ok, "WndProc", Message.Create(ok.Handle, &H201, New IntPtr(1), IntPtr.Zero))
                            Assert.Same(C(dlg, "txtUpperB"), dlg.ActiveControl)
                            ' The button must not keep mouse capture once the B error sends focus
                            ' back. Otherwise the next click would still go to the OK button.
                            Assert.False(ok.Capture)
                            C(dlg, "txtUpperB").Text = "40"
                            C(dlg, "txtUpperC").Text = "30"
                            C(dlg, "txtUpperD").Text = "20"
                            Click(ok)
                        End Sub)
            Click(frm.btnClose)
        End Using
        Assert.Equal({"53", "46", "39", "32", "31"}, opened)
        ' Each lower rank's upper value is one below the next higher rank's entry. With A 50, B
        ' 40, C 30 and D 20, this gives B 49, C 39, D 29 and E 19.
        Assert.Equal({"B|49", "C|39", "D|29", "E|19"}, Rows(_DBFile, "SELECT Rank, Upper FROM M_TAIRYOKU2 WHERE Nen = 3 ORDER BY Rank").ToArray())
    End Sub

#End Region

#Region "019 成長の記録【道徳】"

    ''' <summary>
    ''' 1学期の道徳の教材ごとに二人の授業日と成長の記録を入れて保存し、開き直すとそれぞれの記録が出る。
    ''' 児童を選び直すと呼び出し元に知らせる。
    ''' </summary>
    <Fact>
    Public Sub 成長の記録道徳は二人分保存され開き直すと出る()
        ' The third row is for term 2, so it should not show in the term-1 grid.
        Dim sql As String = "INSERT INTO M_DOTOKU_TANGEN (TeacherId, Nendo, Nen, Gaki, SortNo, KyozaiCd, KyozaiNm, HoryuFlg) VALUES (?, ?, ?, ?, ?, ?, ?, 0)"
        ログイン(New Object() {sql, "T01", 2024, 3, 1, 1, "K01", "きまりを守る"},
                New Object() {sql, "T01", 2024, 3, 1, 2, "K02", "友だちを大切に"},
                New Object() {sql, "T01", 2024, 3, 2, 1, "K03", "命の大切さ"})

        Dim changed As New List(Of Object)
        Using frm As New PRJ_DotokuInput.F_DotokuAyumi
            ' P_JidoId decides which child the form opens on, here the second child.
            frm.P_JidoId = "T010002"
            AddHandler frm.SelectedChangedJido, Sub(v) changed.Add(v)
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            ' 1学期の教材が見出しの下に並ぶ
            Assert.Equal(3, sheet.RowCount)
            Assert.Equal("きまりを守る", sheet.Cells(1, 0).Text)
            Assert.Equal("友だちを大切に", sheet.Cells(2, 0).Text)
            sheet.Cells(1, 1).Value = "5/20"
            sheet.Cells(1, 2).Value = "順番を守って並べた"
            Lst(frm).SelectedValue = "T010001"
            Application.DoEvents()
            ' Exactly one notification is expected, carrying the id of the child the user picked.
            Assert.Equal({CObj("T010001")}, changed.ToArray())
            Assert.Equal(String.Empty, sheet.Cells(1, 2).Text)
            sheet.Cells(2, 2).Value = "友だちに声をかけた"
            Click(frm.btnClose)
        End Using

        ログインし直す()
        Using frm As New PRJ_DotokuInput.F_DotokuAyumi
            frm.P_JidoId = "T010002"
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal("5/20", sheet.Cells(1, 1).Text)
            Assert.Equal("順番を守って並べた", sheet.Cells(1, 2).Text)
            ' 呼び出し元から児童を変える
            frm.ChangedJido("T010001")
            Assert.Equal("友だちに声をかけた", sheet.Cells(2, 2).Text)
            Click(frm.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' 成長の記録【道徳】：日付にならない授業日（13/45）は「日付が正しくありません。」と知らせ、記録しない
    ''' </summary>
    <Fact>
    Public Sub 成長の記録道徳の日付にならない授業日は知らせて記録しない()
        ログイン(New Object() {"INSERT INTO M_DOTOKU_TANGEN (TeacherId, Nendo, Nen, Gaki, SortNo, KyozaiCd, KyozaiNm, HoryuFlg) VALUES (?, ?, ?, ?, ?, ?, ?, 0)", "T01", 2024, 3, 1, 1, "K01", "きまりを守る"})
        ' Messages are turned on here so the error box appears and can be read. Dispose turns them
        ' off again.
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Dim texts As New List(Of String)
        Using frm As New PRJ_DotokuInput.F_DotokuAyumi
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            sheet.Cells(1, 1).Value = "13/45"
            sheet.Cells(1, 2).Value = "順番を守って並べた"
            WithDialogs(Sub() Click(frm.btnClose),
                        Sub(dlg)
                            ' The message text is read from the dialog's private msgbox_text
                            ' field.
                            texts.Add(CStr(dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)))
                            dlg.Close()
                        End Sub)
        End Using
        Assert.Equal({"日付が正しくありません。"}, texts.ToArray())
        ' The bad date is stored as empty while the memo typed next to it is still saved.
        Assert.Equal({"|順番を守って並べた"}, Rows(_DBFile, "SELECT Jyugyobi, Memo FROM D_DOTOKU_MEMO WHERE JidoId = 'T010001'").ToArray())
    End Sub

#End Region

#Region "023 外国語活動・030 総合的な学習の時間"

    ''' <summary>
    ''' 外国語活動の記録（個人）：二人の学習活動・観点・評価を入れて保存し、開き直すと出る
    ''' </summary>
    <Fact>
    Public Sub 外国語活動の記録は二人分保存され開き直すと出る()
        ログイン()

        Using frm As New PRJ_English.F_English
            frm.Show()
            Application.DoEvents()
            Dim lst As ComControl.ComListJido = Find(Of ComControl.ComListJido)(frm, "lstJido")
            ' The form opens on the first child in roll order.
            Assert.Equal("T010001", lst.SelectedValue)
            ' 1学期の欄に入れて欄を離れる
            入れて離れる(frm, "txtLearning1", "txtSGnaiyo_Validated", "英語の歌を歌った")
            入れて離れる(frm, "txtHyoka1", "txtSHyouka_Validated", "進んで発音した")
            lst.SelectedValue = "T010002"
            Application.DoEvents()
            ' The second child starts with an empty activity box.
            Assert.Equal(String.Empty, Find(Of Control)(frm, "txtLearning1").Text)
            入れて離れる(frm, "txtLearning1", "txtSGnaiyo_Validated", "あいさつをした")
            Click(frm.btnClose)
        End Using

        Assert.Equal("英語の歌を歌った", Saved("D_JIDO_INFO", "GKatsudo", "T010001", 1))
        Assert.Equal("あいさつをした", Saved("D_JIDO_INFO", "GKatsudo", "T010002", 1))

        ログインし直す()
        Using frm As New PRJ_English.F_EnglishL
            ' メニューと同じく一覧だけを開く（学級・先生のデータは画面が読む）
            frm.IsSubDialog = False
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "sprBody").ActiveSheet
            ' 一覧では 1 行目から名簿順、列 3・5・7 が学習活動・観点・評価
            Assert.Equal("英語の歌を歌った", sheet.Cells(1, 3).Text)
            Assert.Equal("進んで発音した", sheet.Cells(1, 7).Text)
            Assert.Equal("あいさつをした", sheet.Cells(2, 3).Text)
            ' Column 5 is the viewpoint column, and editing it here must reach GKanten when the
            ' list is closed.
            sheet.Cells(2, 5).Value = "友だちの発表を聞いた"
            Click(frm.btnClose)
        End Using
        Assert.Equal("友だちの発表を聞いた", Saved("D_JIDO_INFO", "GKanten", "T010002", 1))
    End Sub

    ''' <summary>
    ''' 外国語活動の記録（個人）の通知表評価の貼り付け：所見 1 つの形式で、通知表の 3 観点を年間へ貼ると、
    ''' 年間の所見にあった文は 1 度だけ残り、その後に活動・観点・評価が続く
    ''' </summary>
    <Fact>
    Public Sub 外国語活動の通知表評価の貼り付けは年間の所見を1度だけ残す()
        ログイン(New Object() {"INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, Language, LKanten, LHyouka) VALUES (?, ?, ?, ?, ?, ?)", "T010001", 2024, 1, "英語の歌を歌った", "よく聞いた", "進んで発音した"},
                New Object() {"INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, GSyoken) VALUES (?, ?, ?, ?)", "T010001", 2024, 9, "あいさつができた"})

        Using frm As New PRJ_English.F_English
            frm.Show()
            Application.DoEvents()
            ' The main form is set to the one-comment format before pasting, so the pasted text
            ' goes into the single comment field.
            CType(C(frm, "rdbGaiInput2"), RadioButton).Checked = True
            ' 貼り付けの設定：3 観点形式で、年間だけへ
            WithDialogs(Sub() Click(C(frm, "btnTsuuchihyoPaste")),
                        Sub(dlg)
                            ' In the paste dialog, the three-viewpoint source format is chosen and
                            ' all three term boxes are unticked, leaving only the annual target.
                            CType(C(dlg, "rdbGaiInput1"), RadioButton).Checked = True
                            For Each chk As String In {"chkGaki1", "chkGaki2", "chkGaki3"}
                                CType(C(dlg, chk), CheckBox).Checked = False
                            Next
                            Click(C(dlg, "btnOK"))
                        End Sub)
            Click(frm.btnClose)
        End Using

        ' Gaki 9 is the row the annual comment was seeded into. The existing sentence stays once,
        ' followed by the three report-card entries from D_AYUMI_JIDO, joined with CRLF.
        Assert.Equal(String.Join(vbCrLf, "あいさつができた", "英語の歌を歌った", "よく聞いた", "進んで発音した"), Saved("D_JIDO_INFO", "GSyoken", "T010001", 9))
    End Sub

    ''' <summary>欄に文字を入れ、欄を離れたとき（Validated）と同じく記録に移す</summary>
    Private Shared Sub 入れて離れる(ByVal frm As Form, ByVal prmName As String, ByVal prmHandler As String, ByVal prmText As String)
        Dim txt As Control = Find(Of Control)(frm, prmName)
        txt.Text = prmText
        ' The Validated handler is called by name with the box as sender, because setting Text
        ' alone does not copy the value into the record.
        Invoke(frm, prmHandler, txt, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' 外国語活動の一覧の印刷：ページに児童ごとの学習活動・評価が出る
    ''' </summary>
    <Fact>
    Public Sub 外国語活動の一覧の印刷のページに記録が出る()
        ログイン(New Object() {"INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, GKatsudo, GKanten, GHyouka) VALUES (?, ?, ?, ?, ?, ?)", "T010001", 2024, 1, "英語の歌を歌った", "よく聞いた", "進んで発音した"})

        Using frm As New PRJ_English.F_EnglishL
            ' メニューと同じく一覧だけを開く（学級・先生のデータは画面が読む）
            frm.IsSubDialog = False
            frm.Show()
            Application.DoEvents()
            Dim texts As List(Of String) = Nothing
            WithDialogs(Sub() Invoke(frm, "ProcPrint"),
                        Sub(dlg)
                            Dim viewer As ComReport.ComViewer = CType(dlg, ComReport.ComViewer)
                            texts = PageTexts(viewer.Report)
                            viewer.Close()
                        End Sub)
            Assert.Contains("外国語活動の記録", texts)
            Assert.Contains("佐藤 はると", texts)
            Assert.Contains("英語の歌を歌った", texts)
            Assert.Contains("進んで発音した", texts)
            Click(frm.btnClose)
        End Using
    End Sub

    ''' <summary>
    ''' 総合的な学習の時間の記録（一覧）：二人の学習活動・観点・評価を入れて保存し、開き直すと出る
    ''' </summary>
    <Fact>
    Public Sub 総合的な学習の時間の記録は二人分保存され開き直すと出る()
        ログイン()

        Using frm As New PRJ_Sougou.F_SougouL
            ' メニューと同じく学級・先生のデータは画面が読む
            frm.IsSubDialog = False
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "sprBody").ActiveSheet
            ' Rows 1 and 2 are the children in roll order. Columns 2, 3 and 4 hold content,
            ' viewpoint and evaluation.
            Assert.Equal("佐藤 はると", sheet.Cells(1, 1).Text)
            Assert.Equal("小野 さくら", sheet.Cells(2, 1).Text)
            sheet.Cells(1, 2).Value = "川の生き物を調べた"
            sheet.Cells(1, 4).Value = "進んで調べた"
            sheet.Cells(2, 3).Value = "まとめ方を工夫した"
            Click(frm.btnClose)
        End Using

        Assert.Equal("川の生き物を調べた", Saved("D_JIDO_INFO", "SGnaiyo", "T010001", 1))
        ' The viewpoint typed for the second child must be saved in SKanten.
        Assert.Equal("まとめ方を工夫した", Saved("D_JIDO_INFO", "SKanten", "T010002", 1))

        ログインし直す()
        Using frm As New PRJ_Sougou.F_SougouL
            ' メニューと同じく学級・先生のデータは画面が読む
            frm.IsSubDialog = False
            frm.Show()
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "sprBody").ActiveSheet
            Assert.Equal("川の生き物を調べた", sheet.Cells(1, 2).Text)
            Assert.Equal("進んで調べた", sheet.Cells(1, 4).Text)
            Assert.Equal("まとめ方を工夫した", sheet.Cells(2, 3).Text)
            Click(frm.btnClose)
        End Using
    End Sub


    ''' <summary>総合的な学習の時間の一覧を開き、語尾の変換で全児童を prmWord（rdbWord1 である調・rdbWord2 です・ます調）にする</summary>
    Private Shared Function 全児童の語尾を変える(ByVal prmWord As String) As PRJ_Sougou.F_SougouL
        ' The form is returned still open. The caller closes it with btnClose to save and disposes
        ' it with Using.
        Dim frm As New PRJ_Sougou.F_SougouL
        frm.IsSubDialog = False
        frm.Show()
        Application.DoEvents()
        WithDialogs(Sub() Click(C(frm, "btnWordChanged")),
                    Sub(dlg)
                        ' The second choice in the target group applies the conversion to every
                        ' child, not only the current one.
                        CType(C(dlg, "rdbJido2"), RadioButton).Checked = True
                        CType(C(dlg, prmWord), RadioButton).Checked = True
                        Click(C(dlg, "btnOK"))
                    End Sub)
        Return frm
    End Function

    ''' <summary>
    ''' 語尾の変換：全児童の「です・ます調 → である調」で、文ごとの語尾が変わり（例「調べました。」→「調べた。」）、
    ''' 語尾の合わない文はそのまま
    ''' </summary>
    <Fact>
    Public Sub 語尾の変換で全児童の文の語尾が変わる()
        ログイン(New Object() {"INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, SGnaiyo, SHyouka) VALUES (?, ?, ?, ?, ?)", "T010001", 2024, 1, "川の生き物を調べました。図にまとめています。", "よく考えた"},
                New Object() {"INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, SKanten) VALUES (?, ?, ?, ?)", "T010002", 2024, 1, "友だちと協力できます。"})

        Using frm As PRJ_Sougou.F_SougouL = 全児童の語尾を変える("rdbWord1")
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "sprBody").ActiveSheet
            ' Each sentence ending in 。 is converted separately, so both endings in the same cell
            ' change.
            Assert.Equal("川の生き物を調べた。図にまとめている。", sheet.Cells(1, 2).Text)
            ' This evaluation is already in plain style, so it stays as it was.
            Assert.Equal("よく考えた", sheet.Cells(1, 4).Text)
            Assert.Equal("友だちと協力できる。", sheet.Cells(2, 3).Text)
            Click(frm.btnClose)
        End Using
        ' The converted text is only saved when the form is closed, which is why the database is
        ' checked after the Using.
        Assert.Equal("友だちと協力できる。", Saved("D_JIDO_INFO", "SKanten", "T010002", 1))
    End Sub

    ''' <summary>
    ''' 語尾の変換：「である調 → です・ます調」で、過去と進行の語尾が動詞の語尾の規則で変わり
    ''' （〜した・〜えた・〜ていた・〜いた）、規則で決まらない語尾（〜った）はそのまま
    ''' </summary>
    <Fact>
    Public Sub 語尾の変換でである調の過去と進行の語尾がですます調になる()
        ログイン(New Object() {"INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, SGnaiyo) VALUES (?, ?, ?, ?)", "T010001", 2024, 1, "川の生き物を調べた。よく考えた。図にまとめていた。友だちの話を聞いた。最後まで頑張った。"})

        Using frm As PRJ_Sougou.F_SougouL = 全児童の語尾を変える("rdbWord2")
            Click(frm.btnClose)
        End Using
        ' The endings した, えた, ていた and いた become the polite form. The った ending is left unchanged
        ' because its base verb cannot be worked out from the ending.
        Assert.Equal("川の生き物を調べました。よく考えました。図にまとめていました。友だちの話を聞きました。最後まで頑張った。", Saved("D_JIDO_INFO", "SGnaiyo", "T010001", 1))
    End Sub
#End Region

End Class
