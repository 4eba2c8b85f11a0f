Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 個別パワーアッププリント（021 PRJ_PowerupPrint.F_PowerupPrint）: 単元の観点の評価からおすすめのプリントを選び、
''' 児童ごとにプリントの PDF をつないで出席番号・名前を入れる。プリントの PDF はテストで作る小さな PDF。
''' </summary>
Public Class PowerupPrintTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own folder
    ''' from this GUID name, and its database, temp output and fake font folder never collide with
    ''' another test's.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "PowerupPrintTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread's message loop. Modal dialogs opened by
    ''' the form under test run their own loop, so AnswerDialogs still fires while the test is
    ''' blocked inside a button click.
    ''' </summary>
    Private ReadOnly _Watch As New Timer
    ''' <summary>
    ''' The real windir is kept here because フォント points the variable at the test folder, and
    ''' Dispose must put it back for later tests.
    ''' </summary>
    Private ReadOnly _Windir As String = Environment.GetEnvironmentVariable("windir")

    Public Sub New()
        ' The Temp subfolder is P_TemporaryPath and is where the tests look for the finished PDF,
        ' so it must exist before any print runs.
        Directory.CreateDirectory(Path.Combine(_Dir, "Temp"))
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_LanDBFlg = False
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ComShare.GL.Path.P_PdfPass = Path.Combine(_Dir, "PDF")
        ComShare.GL.Path.P_TemporaryPath = Path.Combine(_Dir, "Temp")
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' The dialogs are polled every 100 ms. Starting the timer in the constructor means it is
        ' already running when the first modal dialog appears.
        _Watch.Interval = 100
        AddHandler _Watch.Tick, AddressOf AnswerDialogs
        _Watch.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        ' The shared connection is closed first so the database file is no longer held open when
        ' its folder is deleted below.
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        ' This restores the saved value even when the test never called フォント, because _Windir
        ' always holds what the variable was at construction.
        Environment.SetEnvironmentVariable("windir", _Windir)
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>一括選択ではおすすめのプリントを全部選んで OK、印刷の設定は児童用のまま OK、インストールの確かめは OK</summary>
    Private Sub AnswerDialogs()
        ' The open-form list is copied first, because pressing OK closes a dialog and would change
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Only visible modal forms are answered. The form under test is opened with Show, so
            ' it is not modal and is skipped.
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If TypeOf f Is PRJ_PowerupPrint.F_Sentaku Then
                Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of FarPoint.Win.Spread.FpSpread)(f, "FpSpread2").ActiveSheet
                ' The loop starts at FrozenRowCount so the header rows are skipped. A Tag of "1"
                ' in column 1 marks a row as chosen, the same marker the first test checks after
                ' the all-select button.
                For r As Integer = sheet.FrozenRowCount To sheet.RowCount - 1
                    sheet.Cells(r, 1).Tag = "1"
                Next
                PressButton(Find(Of Control)(f, "btnOK"))
            ElseIf TypeOf f Is PRJ_PowerupPrint.F_PowerupPrintWhere OrElse TypeOf f Is PRJ_PowerupPrint.F_PowerupInstall Then
                PressButton(Find(Of Control)(f, "btnOK"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' 3年1組の担任 T01 と児童 2 人、3年算数 1学期の単元 0301（観点 2 つ、配点 50、A 40 点以上・B 25 点以上）の得点。
    ''' 固定データ（S_CHIRYO）に、観点の評価が CC の児童へのおすすめプリント K0301 がある。
    ''' </summary>
    Private Sub ログイン()
        ' The fixed-data database is created first. S_CHIRYO lives there and maps a unit and
        ' evaluation to the print files.
        Assert.True(clsDB.CreateDataBase(_FixFile))
        Dim fix As New clsDB
        fix.Connect(_FixFile, False)
        fix.Execute(DataSql("fix.sql"), False)
        ' Pdf1 is the child's print and Pdf2 is the teacher's copy. With the child-only print
        ' setting left as is, only Pdf1 ends up in the output.
        fix.ExecuteParams("INSERT INTO S_CHIRYO (TangenCd, SHyoka, Hyoka, ChiryoNm, Pdf1, Pdf2, Comment) VALUES ('0301', 'C', 'CC', 'かけ算のふくしゅう', 'K0301.pdf', 'K0301T.pdf', '')")
        fix.DisConnect(True)

        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
        db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 3, '0301', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 1)")
        ' Each pair is Nyujun and then a code that is used for both KantenCd and RyoikiCd, so the
        ' two viewpoints are 1/11 and 2/12.
        For Each k As Object() In {New Object() {1, 11}, New Object() {2, 12}}
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('T01', 2024, 3, 1, 3, '0301', 0, ?, ?, ?, 50, 40, 25, 0)", k(0), k(1), k(1))
        Next
        '児童 1 と 2 はどちらの観点も 10 点（C）
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, 2024, 'T01C01', ?, '', '1')", p(0), p(2))
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES ('T01C01', 'T01C01', ?, ?, ?)", p(0), p(1), p(1))
            For Each k As Object() In {New Object() {1, 11}, New Object() {2, 12}}
                ' A score of 10 out of 50 is below the B line of 25, so each viewpoint rates C.
                ' The two viewpoints together give CC, which matches the S_CHIRYO row inserted
                ' above.
                db.ExecuteParams("INSERT INTO D_TOKUTEN (JidoId, Nendo, TangenCd, Syosetsu, Nyujun, KantenCd, RyoikiCd, SubjectCd, Tokuten, Ketsu) VALUES (?, 2024, '0301', 0, ?, ?, ?, 3, 10, 0)", p(0), k(0), k(1), k(1))
            Next
        Next
        ' The setup connection is closed before 先生のデータを読む opens the same file to set the globals.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>プリントの PDF（1 ページに 1 行の文字）を作る</summary>
    Private Shared Sub MakePdf(ByVal prmFile As String, ByVal ParamArray prmPages As String())
        ' Each string in prmPages becomes one page. For example, ("front", "back") gives a
        ' two-page file, and a single string gives one page.
        Using fs As New FileStream(prmFile, FileMode.Create)
            Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
            iTextSharp.text.pdf.PdfWriter.GetInstance(doc, fs)
            doc.Open()
            For i As Integer = 0 To prmPages.Length - 1
                ' A new page is started only before the second and later strings, so the number of
                ' pages always equals the number of strings.
                If i > 0 Then doc.NewPage()
                doc.Add(New iTextSharp.text.Paragraph(prmPages(i)))
            Next
            ' The document is closed inside the Using so that iTextSharp writes the PDF trailer
            ' before the stream is disposed.
            doc.Close()
        End Using
    End Sub

    ''' <summary>
    ''' 名前を入れるフォント: %windir%\fonts\msgothic.ttc の代わりに、この環境の TrueType フォントを
    ''' １つだけ入れた TTC（表の位置を TTC のヘッダ 16 バイトの分ずらす）を置く
    ''' </summary>
    Private Sub フォント()
        ' DejaVuSans.ttf is sorted to the front if it exists; otherwise the first other .ttf found
        ' is used. First throws if the folder holds no .ttf at all, and the test then fails.
        Dim ttf As String = Directory.GetFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories).OrderBy(Function(f) If(Path.GetFileName(f) = "DejaVuSans.ttf", 0, 1)).First()
        Dim font As Byte() = File.ReadAllBytes(ttf)
        ' In the TrueType offset table, numTables is the big-endian 16-bit value at bytes 4 and 5.
        Dim numTables As Integer = font(4) * 256 + font(5)
        For i As Integer = 0 To numTables - 1
            ' The table records start at byte 12 and are 16 bytes each, and the offset field is at
            ' +8 within a record. So record 0's offset is at byte 20, and record 1's is at byte
            ' 36.
            Dim pos As Integer = 12 + 16 * i + 8
            Dim offset As Long = (CLng(font(pos)) << 24) Or (CLng(font(pos + 1)) << 16) Or (CLng(font(pos + 2)) << 8) Or font(pos + 3)
            ' Every table moves back by the 16-byte header written in front of the font. For
            ' example, a table stored at 300 is read at 316 once the header is prepended.
            offset += 16
            font(pos) = CByte((offset >> 24) And &HFF) : font(pos + 1) = CByte((offset >> 16) And &HFF)
            font(pos + 2) = CByte((offset >> 8) And &HFF) : font(pos + 3) = CByte(offset And &HFF)
        Next
        ' This is the 16-byte collection header placed before the font. The 16 in its last byte
        ' matches the shift applied to each table offset above.
        Dim header As Byte() = {&H74, &H74, &H63, &H66, 0, 1, 0, 0, 0, 0, 0, 1, 0, 0, 0, 16}
        Directory.CreateDirectory(Path.Combine(_Dir, "Windows", "fonts"))
        File.WriteAllBytes(Path.Combine(_Dir, "Windows", "fonts", "msgothic.ttc"), header.Concat(font).ToArray())
        ' The code under test reads the font path under %windir%, so pointing windir at the test
        ' folder makes it load this file. Dispose restores the variable.
        Environment.SetEnvironmentVariable("windir", Path.Combine(_Dir, "Windows"))
    End Sub

    ''' <summary>
    ''' ［印刷］を押す。できた PDF は既定のアプリで開く（この環境には PDF を開くアプリが無いので、開けないことは問わない）
    ''' </summary>
    Private Shared Sub 印刷する(ByVal prmForm As Form)
        Try
            ' The catch only swallows a TargetInvocationException whose inner exception is a
            ' Win32Exception, which is what failing to start a viewer for the PDF produces. Any
            ' other failure still fails the test.
            PressButton(Find(Of Control)(prmForm, "btnPrint"))
        Catch ex As TargetInvocationException When TypeOf ex.InnerException Is System.ComponentModel.Win32Exception
        End Try
    End Sub

    ''' <summary>ページの内容（PDF の描画命令）の文字を見せる命令（BT～ET）</summary>
    Private Shared Function TextBlocks(ByVal prmReader As iTextSharp.text.pdf.PdfReader, ByVal prmPage As Integer) As List(Of String)
        ' ISO-8859-1 maps each byte to exactly one character, so the content stream's bytes,
        ' including the text operands, come through unchanged for the regex.
        Dim content As String = Text.Encoding.GetEncoding("ISO-8859-1").GetString(prmReader.GetPageContent(prmPage))
        ' The lazy match with Singleline returns each BT…ET text object separately, even when it
        ' spans several lines of the stream.
        Return Text.RegularExpressions.Regex.Matches(content, "BT.*?ET", Text.RegularExpressions.RegexOptions.Singleline).Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Value).ToList()
    End Function

    ''' <summary>
    ''' おすすめプリントの印刷: 一括選択でおすすめのプリントを選ぶと、選んだ児童の数だけプリント（2 ページ）を
    ''' つないだ PDF ができ、各ページに児童の出席番号と名前が入る（同じ児童のページは同じ、児童ごとに違う）
    ''' </summary>
    <Fact>
    Public Sub 選んだ児童のプリントをつなぎ各ページに児童の名前を入れる()
        ログイン()
        ' The print files are looked up under PDF\3NEN\<subject name for code 3>, so the test PDFs
        ' are written into that folder.
        Dim folder As String = Path.Combine(ComShare.GL.Path.P_PdfPass, "3NEN", ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(3).SubjectNm)
        Directory.CreateDirectory(folder)
        ' K0301 has two pages and K0301T has one, which lets the page count below show which file
        ' was joined.
        MakePdf(Path.Combine(folder, "K0301.pdf"), "Worksheet front", "Worksheet back")
        MakePdf(Path.Combine(folder, "K0301T.pdf"), "Answers")
        フォント()

        Using frm As New PRJ_PowerupPrint.F_PowerupPrint
            frm.Show()
            Application.DoEvents()
            Dim cmbTangen As ComboBox = Find(Of ComboBox)(frm, "cmbTangen")
            cmbTangen.SelectedIndex = 0
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of FarPoint.Win.Spread.FpSpread)(frm, "FpSpread1").ActiveSheet
            ' Rows 3 and 4 are the two children under the header rows. Column 4 shows the print
            ' recommended for their CC result.
            Assert.Equal("かけ算のふくしゅう", sheet.Cells(3, 4).Text)
            Assert.Equal("かけ算のふくしゅう", sheet.Cells(4, 4).Text)

            PressButton(Find(Of Control)(frm, "btnAllSentaku"))
            ' Pressing the all-select button opens F_Sentaku. AnswerDialogs ticks every
            ' recommended row there, and the form carries the choice back as Tag "1" on both
            ' children.
            Assert.Equal({"1", "1"}, {sheet.Cells(3, 1).Tag, sheet.Cells(4, 1).Tag})

            印刷する(frm)
        End Using

        ' Single checks that exactly one PDF was produced, and its file name starts with the unit
        ' name.
        Dim pdf As String = Directory.GetFiles(ComShare.GL.Path.P_TemporaryPath, "*.PDF").Single()
        Assert.StartsWith("かけ算", Path.GetFileName(pdf))
        Dim reader As New iTextSharp.text.pdf.PdfReader(pdf)
        Try
            ' Two children times the two-page K0301 gives 4 pages. The one-page K0301T is not
            ' included.
            Assert.Equal(4, reader.NumberOfPages)
            Dim stamps As New List(Of String)
            For page As Integer = 1 To 4
                Dim blocks As List(Of String) = TextBlocks(reader, page)
                ' The pages alternate between the front and back of the worksheet, so odd pages
                ' show front and even pages show back.
                Assert.Contains(blocks, Function(b) b.Contains(If(page Mod 2 = 1, "(Worksheet front)", "(Worksheet back)")))
                '名前を入れた文字（フォントの名前はページごとに違うので、見せる文字だけ）
                Dim stamp As String = blocks.Single(Function(b) Not b.Contains("(Worksheet"))
                ' The group captures the string operand of the Tj in that block, which is the
                ' encoded stamp text.
                stamps.Add(Text.RegularExpressions.Regex.Match(stamp, "\((.+)\)\s*Tj", Text.RegularExpressions.RegexOptions.Singleline).Groups(1).Value)
            Next
            Assert.NotEqual(String.Empty, stamps(0))
            ' Pages 1 and 2 belong to the first child, so their stamps must match. Pages 3 and 4
            ' belong to the second child, and the two children's stamps must differ.
            Assert.Equal(stamps(0), stamps(1))
            Assert.Equal(stamps(2), stamps(3))
            Assert.NotEqual(stamps(0), stamps(2))
        Finally
            reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' メニューからのはじめての起動: DVD-ROM の代わりのフォルダ（ビルドがプログラムの横に写す PowerupROM）から
    ''' プリントをインストールすると、出荷する固定データの単元（3年国語 1学期の 2 単元）が単元の一覧に出て、
    ''' 内容別に選んだ単元のプリントをつないだ PDF ができる
    ''' </summary>
    <Fact>
    Public Sub DVDROMの代わりのフォルダからインストールした単元のプリントをつなぐ()
        ログイン()
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' Each array is passed whole as the ParamArray, filling TangenCd, TangenNm and Sort in
        ' that order. The order of these rows decides the expected list order below.
        For Each t As Object() In {New Object() {"3010201", "きつつきの商売", 1}, New Object() {"3010202", "こまを楽しむ", 2}}
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 1, ?, ?, 0, 0, 0, 100, 0, 0, 0, ?)", t)
        Next
        db.DisConnect(True)
        ' Subject 1 matches the two units just added, so only they appear in the unit list.
        ComShare.GL.clsGlobal.G_SubjectCd = 1
        ' The ROM folder is taken from next to the test binaries, where the build copies
        ' PowerupROM.
        ComShare.GL.Path.P_RomPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PowerupROM")

        Using frm As New PRJ_PowerupPrint.F_PowerupPrint
            ' InstallPrint is called before Show so the installed fixed data is in place when the
            ' form loads its unit list.
            Assert.True(frm.InstallPrint(ComDB.DBGlobal.G_SY))
            frm.Show()
            Application.DoEvents()
            ' The second radio button switches to choosing by content, which uses FpSpread2
            ' instead of the per-child grid.
            Find(Of RadioButton)(frm, "rdbPrint2").Checked = True
            Dim cmbTangen As ComboBox = Find(Of ComboBox)(frm, "cmbTangen")
            Assert.Equal({"3010201", "3010202"}, cmbTangen.Items.Cast(Of ComTeacher.TC_TANGEN)().Select(Function(t) t.TangenCd).ToArray())
            cmbTangen.SelectedIndex = 0
            Application.DoEvents()
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of FarPoint.Win.Spread.FpSpread)(frm, "FpSpread2").ActiveSheet
            Assert.Equal({"STEP1", "きつつきの商売のふくしゅう"}, {sheet.Cells(3, 2).Text, sheet.Cells(4, 2).Text})
            ' Both rows are ticked directly with the same Tag marker, without going through the
            ' all-select dialog.
            sheet.Cells(3, 1).Tag = "1"
            sheet.Cells(4, 1).Tag = "1"
            印刷する(frm)
        End Using

        Dim reader As New iTextSharp.text.pdf.PdfReader(Directory.GetFiles(ComShare.GL.Path.P_TemporaryPath, "*.PDF").Single())
        Try
            ' Two chosen prints give 2 pages, and each page must carry the "unit 3010201" text
            ' from the ROM's PDFs.
            Assert.Equal(2, reader.NumberOfPages)
            Assert.All({1, 2}, Sub(p) Assert.Contains(TextBlocks(reader, p), Function(b) b.Contains("unit 3010201")))
        Finally
            reader.Close()
        End Try
    End Sub

End Class
