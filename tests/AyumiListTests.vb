Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 通知表・指導要録の一覧画面（PRJ_Ayumi.F_AyumiL 学習の記録、F_AyumiSeikatsuL 生活の記録、F_SyokenIchiran 所見一覧、
''' F_YobiS 予備項目）を、出荷する SQL から作った年度データベースの担任・学級で、画面のコードを通して確かめる。
''' </summary>
Public Class AyumiListTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under the temp path, made unique by a GUID without dashes,
    ''' so database files, the error log and written books never mix between tests. Dispose deletes
    ''' the folder and everything in it.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "AyumiListTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The year database and _FixFile both live in the per-test folder, and the constructor points
    ''' the global path settings at them, so every screen under test opens these files.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    Private ReadOnly _FixFile As String = Path.Combine(_Dir, "2024fixdata.db")
    ''' <summary>
    ''' This is a Windows Forms timer, so Tick runs on the UI thread. It fires only while messages
    ''' are pumped, which happens while a screen blocks in a modal loop or during DoEvents, and that
    ''' is exactly when dialogs need answering.
    ''' </summary>
    Private ReadOnly _Watch As New Timer
    ''' <summary>開いた子画面（ダイアログ）を操作する手順（順に使う）</summary>
    Private ReadOnly _Dialogs As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' These are forms already given a step or a file answer. A dialog that is still open on the
    ''' next tick is skipped, so it never takes a second queued step.
    ''' </summary>
    Private ReadOnly _Answered As New List(Of Form)
    ''' <summary>
    ''' Exceptions from queued steps are kept here because the steps run through BeginInvoke, where
    ''' a throw would not reach the test method. The tests assert that this list is empty and print
    ''' its contents on failure.
    ''' </summary>
    Private ReadOnly _Errors As New List(Of String)
    ''' <summary>ファイルの保存先に答えるファイル名（順に使う）</summary>
    Private ReadOnly _Files As New Queue(Of String)
    ''' <summary>答えた子画面（開いた順）</summary>
    Private ReadOnly _Seen As New List(Of String)
    ''' <summary>閉じたメッセージの文</summary>
    Private ReadOnly _Messages As New List(Of String)

    ''' <summary>
    ''' The constructor sets static globals: year 2024, teacher T01, class T01C001, third grade,
    ''' term 1. G_ShowMessage stays False except around the print click in the first test, which
    ''' expects one message, and Dispose sets it back to True.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C001"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_Gaki = 1
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_FixPass = _FixFile
        ' Excel templates are read from an Excel folder beside the test assembly. Temporary files
        ' and the error log go into the per-test folder, so ErrorLog() sees only this test's
        ' entries.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ComShare.GL.Path.P_LogPass = Path.Combine(_Dir, "ErrorLog.txt")
        ' The dialogs are polled every 100 ms; a dialog waits at most about one interval before it
        ' is answered.
        _Watch.Interval = 100
        AddHandler _Watch.Tick, Sub() AnswerDialogs()
        _Watch.Start()
    End Sub

    ''' <summary>
    ''' The timer is stopped first so no tick answers forms during teardown. The global connection
    ''' is closed only if ログイン created G_DB, and this happens before the folder holding the database
    ''' files is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _Watch.Dispose()
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' 画面が開いたダイアログに利用者として答える：メッセージは閉じ、そのほかの子画面には _Dialogs の手順を行う。
    ''' </summary>
    Private Sub AnswerDialogs()
        ' The open forms are copied to a list first, because closing a message box inside the loop
        ' changes Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Only visible modal forms are answered. Screens a test opens itself with Show are not
            ' modal, so the tests can drive them directly without this handler interfering.
            If _Answered.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
            ' Message boxes are recognised by the type name MessageBoxForm. Their text is read
            ' from the non-public field msgbox_text and the box is closed. They are not added to
            ' _Answered or _Seen, so the _Seen assertions list only real child screens.
            If f.GetType().Name = "MessageBoxForm" Then
                _Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                'ファイルの保存先には _Files のファイルを選ぶ
                _Answered.Add(f)
                AnswerFileDialog(f, _Files)
            ElseIf _Dialogs.Count > 0 Then
                ' The form is marked before its step runs. The step runs later through
                ' BeginInvoke, and a tick in between must not hand the same form another step.
                _Answered.Add(f)
                ' The type name recorded here is what the tests compare against arrays such as
                ' {"F_AyumiL", "F_PrintSetteiAyumi"}.
                _Seen.Add(f.GetType().Name)
                Dim act As Action(Of Form) = _Dialogs.Dequeue()
                ' 手順の失敗は _Errors に残して子画面を閉じる（テストが止まらないよう）
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 _Errors.Add(ex.ToString())
                                                 ' Closing the form ends its modal loop, so the
                                                 ' ShowDialog that opened it returns and the test
                                                 ' reaches its assertions instead of hanging.
                                                 f.Close()
                                             End Try
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>3年1組の担任 T01（三学期制）と児童 2 人のデータベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く。</summary>
    Private Sub ログイン()
        ' Assert.True fails the test at once if the file cannot be created. The database is then
        ' filled from the fix.sql script text that DataSql returns.
        Assert.True(clsDB.CreateDataBase(_FixFile))
        Dim fix As New clsDB
        fix.Connect(_FixFile, False)
        fix.Execute(DataSql("fix.sql"), False)
        fix.DisConnect(True)

        ' The year database is created from main.sql, and test rows are then added with ?
        ' placeholders whose values follow in call order.
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0)
        ' ClassId T01C001 and teacher T01 match the G_ClassId and G_TeacherId values the
        ' constructor put in the globals.
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C001", "T01", 1)
        ' Each array holds a pupil id, a roster number and a name. The roster number is written as
        ' both MeiboNo and SyusekiNo, so every list shows T010001 first and T010002 second, which
        ' the row indexes in the tests rely on.
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, "T01C001", p(2), "", "1")
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C001", "T01C001", p(0), p(1), p(1))
        Next
        ' The connection is closed before 先生のデータを読む, which is given the database path and the
        ' teacher id.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>メニューの機能を行う（F_Menu の Private メソッド）</summary>
    Private Shared Sub Menu(ByVal prmName As String)
        ' F_Menu is created only to call one of its private methods by name through reflection,
        ' and it is disposed afterwards. Because the menu method shows its list screen modally,
        ' Menu returns only after a queued step has closed that screen.
        Using m As New PRJ_LOGON.F_Menu
            GetType(PRJ_LOGON.F_Menu).GetMethod(prmName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, Nothing)
        End Using
    End Sub

    ''' <summary>通知表の作成の総合所見の「一覧表入力」で所見一覧を開く（開いた画面には _Dialogs の手順で答える）</summary>
    Private Sub 所見一覧を開く()
        ' The parent screen is shown non-modally, so AnswerDialogs leaves it alone. DoEvents lets
        ' its Load run before the button is looked up.
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            ' The click opens the list as a modal dialog, and it returns only after the queued
            ' steps have closed it. The failure text joins the dialog names seen with the captured
            ' exceptions.
            Click(Find(Of Control)(frm, "btnAllInputSkn"))
            Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    ''' <summary>通知表の作成の外国語を所見形式にして（1学期の所見 prmSyoken を入れて）「一覧表入力」を押す</summary>
    Private Sub 外国語活動の所見一覧を開く(Optional ByVal prmSyoken As String = Nothing)
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            ' The foreign-language tab and its second input style are chosen before the button,
            ' because btnAllInputGai is the list button for that tab.
            Find(Of TabControl)(frm, "TabControl1").SelectedTab = Find(Of TabPage)(frm, "tpgGai")
            Find(Of RadioButton)(frm, "rdbGaiInput2").Checked = True
            ' Term-1 text is written only when a value is given. The all-term test passes none and
            ' puts the other terms directly into the database instead.
            If prmSyoken IsNot Nothing Then Find(Of TextBox)(frm, "txtLSyoken1").Text = prmSyoken
            Click(Find(Of Control)(frm, "btnAllInputGai"))
            Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
    End Sub

    '学習の記録（観点が上側）の児童の行と国語の列
    Private Const ROW_L_Jido1 As Integer = 3
    ''' <summary>
    ''' Row 3 is the first pupil and row 2 above it holds the viewpoint headings, so the second
    ''' pupil is row 4. Column 3 is the first Japanese viewpoint and column 6 the Japanese rating.
    ''' </summary>
    Private Const COL_L_Kokugo1 As Integer = 3
    Private Const COL_L_KokugoHyotei As Integer = 6

    ''' <summary>
    ''' 学習の記録（メニュー）：クラス全員の評価・評定を一覧に入れ、印刷しても入れたまま、閉じると児童ごとに保存される
    ''' </summary>
    <Fact>
    Public Sub 学習の記録の一覧は全員の評価を入れて印刷し閉じると保存する()
        ログイン()
        ' The first step drives F_AyumiL: it enters A for pupil 1 and B for pupil 2 under the
        ' first Japanese viewpoint, and 3 as pupil 1's rating. Its print click opens a settings
        ' dialog that the second queued step answers.
        _Dialogs.Enqueue(Sub(frm)
                             Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
                             Assert.Equal("知識・技能", gak.ActiveSheet.Cells(ROW_L_Jido1 - 1, COL_L_Kokugo1).Text)
                             Assert.Equal("小野 さくら", gak.ActiveSheet.Cells(ROW_L_Jido1, 1).Text)
                             Input(gak, ROW_L_Jido1, COL_L_Kokugo1, "A")
                             Input(gak, ROW_L_Jido1 + 1, COL_L_Kokugo1, "B")
                             Input(gak, ROW_L_Jido1, COL_L_KokugoHyotei, "3")
                             '印刷の設定を OK で印刷し（プリンターがなければプリンタドライバのメッセージで止まる）、一覧は入れた評価のまま表示し直す
                             ComShare.GL.clsGlobal.G_ShowMessage = True
                             ' While this nested click runs, the print settings dialog is answered
                             ' with OK and the printer driver message is captured and closed. Only
                             ' then does the click return and messages are switched off again.
                             Click(Find(Of Control)(frm, "btnPrint"))
                             ComShare.GL.clsGlobal.G_ShowMessage = False
                             Assert.Equal("A", gak.ActiveSheet.Cells(ROW_L_Jido1, COL_L_Kokugo1).Text)
                             ' Closing the list is what saves the entries, so the database is only
                             ' checked after Menu returns.
                             Click(Find(Of Control)(frm, "btnClose"))
                         End Sub)
        _Dialogs.Enqueue(Sub(dlg) Click(Find(Of Control)(dlg, "btnOK")))
        Menu("学習の記録")
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        ' The list screen takes the first step and the print settings dialog the second. The
        ' message box never appears here because it is not recorded in _Seen.
        Assert.Equal({"F_AyumiL", "F_PrintSetteiAyumi"}, _Seen.ToArray())
        ' Distinct makes the check hold however many times the same message was closed.
        Assert.Equal({"プリンタドライバがインストールされていません。"}, _Messages.Distinct().ToArray())
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        ' Rows yields each row's columns joined with "|". Hyoka <> '' drops empty rows, so only
        ' the two entered values remain: pupil 1 A and pupil 2 B under KantenCd 11 of subject 1.
        Assert.Equal({"T010001|A", "T010002|B"}, Rows(_DBFile, "SELECT JidoId, Hyoka FROM D_AYUMI_HYOKA WHERE Gaki = 1 AND SubjectCd = 1 AND KantenCd = 11 AND Hyoka <> '' ORDER BY JidoId").ToArray())
        ' Only pupil 1 was given a rating, so exactly one non-empty row exists.
        Assert.Equal({"T010001|3"}, Rows(_DBFile, "SELECT JidoId, Hyotei FROM D_AYUMI_HYOTEI WHERE Gaki = 1 AND SubjectCd = 1 AND Hyotei <> '' ORDER BY JidoId").ToArray())
    End Sub

    ''' <summary>
    ''' 学習の記録の一括入力：教科（算数）と評価（B）を選ぶと、全員の算数の観点に B が入り、閉じると保存される
    ''' </summary>
    <Fact>
    Public Sub 学習の記録の一括入力は選んだ教科の全員の観点に評価を入れる()
        ログイン()
        ' btnAllInput opens F_AyumiInputAll modally, and the second step answers it. Once that
        ' returns, the close click saves the grid.
        _Dialogs.Enqueue(Sub(frm)
                             Click(Find(Of Control)(frm, "btnAllInput"))
                             Click(Find(Of Control)(frm, "btnClose"))
                         End Sub)
        _Dialogs.Enqueue(Sub(dlg)
                             Dim cmb As ComControl.ComClassicComboBox = Find(Of ComControl.ComClassicComboBox)(dlg, "cmbSubjectCd")
                             ' The subject is picked by matching SubjectCd 3 among the combo's
                             ' items; First throws if no item has that code, and the step's error
                             ' then fails the test.
                             cmb.SelectedItem = cmb.Items.Cast(Of TaldeLix.SY_SUBJECT)().First(Function(x) x.SubjectCd = 3)
                             Find(Of ComControl.ComClassicComboBox)(dlg, "cmbHyoka").SelectedValue = "B"
                             Click(Find(Of Control)(dlg, "btnOK"))
                         End Sub)
        Menu("学習の記録")
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.Equal({"F_AyumiL", "F_AyumiInputAll"}, _Seen.ToArray())
        ' The inner query orders each pupil's rows by KantenCd, and group_concat joins their
        ' values. "B|B|B" means all three viewpoints of subject 3 received B for each pupil.
        Assert.Equal({"T010001|B|B|B", "T010002|B|B|B"}, Rows(_DBFile, "SELECT JidoId, group_concat(Hyoka, '|') FROM (SELECT * FROM D_AYUMI_HYOKA WHERE Gaki = 1 AND SubjectCd = 3 ORDER BY KantenCd) GROUP BY JidoId ORDER BY JidoId").ToArray())
        ' No other subject has a non-empty value, so the bulk input touched only the chosen
        ' subject.
        Assert.Empty(Rows(_DBFile, "SELECT JidoId FROM D_AYUMI_HYOKA WHERE SubjectCd <> 3 AND Hyoka <> ''"))
    End Sub

    ''' <summary>
    ''' 学習の記録の Excel 出力（検印 1 つ）：出力の設定を OK で、保存先のブックに児童と入れた評価（記号の説明の記号で）と
    ''' 検印欄（見出しの付いたテキストボックス）が書かれる
    ''' </summary>
    <Fact>
    Public Sub 学習の記録のExcel出力は児童と評価をブックに書く()
        ログイン()
        検印("校長")
        ' The path is queued in _Files, and the save dialog opened by the Excel output is answered
        ' with it.
        Dim strFile As String = Path.Combine(_Dir, "学習のようす.xlsx")
        _Dialogs.Enqueue(Sub(frm)
                             Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadGak")
                             Input(gak, ROW_L_Jido1, COL_L_Kokugo1, "A")
                             ' btnExcel first opens the output settings that the second step
                             ' confirms with OK, then the save dialog answered from _Files.
                             Click(Find(Of Control)(frm, "btnExcel"))
                             Click(Find(Of Control)(frm, "btnClose"))
                         End Sub)
        _Dialogs.Enqueue(Sub(dlg) Click(Find(Of Control)(dlg, "btnOK")))
        _Files.Enqueue(strFile)
        Menu("学習の記録")
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        ' ClosedXML reads the written book back; CellsUsed collects every non-empty cell as text
        ' for the Contains checks.
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim cells As List(Of String) = wb.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("小野 さくら", cells)
            Assert.Contains("国語", cells)
            '児童1の国語の１つめの観点（C 列。検印欄の行が先頭に入り 5 行目）と記号の説明
            Assert.Equal("A", wb.Worksheet(1).Cell("C5").GetString())
            ' The symbol legend is written in full-width letters mapped to the symbols used, and
            ' it is matched as part of a longer cell text.
            Assert.Contains(cells, Function(c) c.Contains("Ａ＝A,  Ｂ＝B,  Ｃ＝C"))
        End Using
        ' The seal heading sits in a text box rather than a cell, so it is found through
        ' ShapeTexts and not in the cell list.
        Assert.Contains("校長", ShapeTexts(strFile))
    End Sub

    ''' <summary>
    ''' 予備項目（通知表の作成の「一覧表入力」）：記号キー（保存した記号が無ければ ◎・○・△）で全員の予備項目を入れて閉じると、児童ごとに保存される
    ''' </summary>
    <Fact>
    Public Sub 予備項目の一覧は記号キーで入れて閉じると保存する()
        ログイン()
        ' In this grid the first pupil is row 2. Column 2 is extra item 1 and column 3 is extra
        ' item 2.
        _Dialogs.Enqueue(Sub(dlg)
                             Dim spr As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1")
                             Assert.Equal("小野 さくら", spr.ActiveSheet.Cells(2, 1).Text)
                             '児童1の予備項目1で Z キー（記号。保存した記号が無ければ ◎）、児童2の予備項目2は打ち込み
                             Dim move As MethodInfo = GetType(FarPoint.Win.Spread.FpSpread).GetMethod("MoveActiveCell", BindingFlags.Instance Or BindingFlags.NonPublic)
                             move.Invoke(spr, New Object() {2, 2})
                             spr.Focus()
                             キー(spr, Keys.Z)
                             Input(spr, 3, 3, "○")
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        ' F_AyumiSeikatsu is opened here directly instead of through 所見一覧を開く, because chkYobi1 has
        ' to be checked before the list button is pressed.
        Using frm As New PRJ_Ayumi.F_AyumiSeikatsu()
            frm.Show()
            Application.DoEvents()
            '予備項目のタブで使う項目を選んでから「一覧表入力」
            Find(Of CheckBox)(frm, "chkYobi1").Checked = True
            Click(Find(Of Control)(frm, "btnAllInputYobS"))
            Assert.Empty(_Errors)
            Assert.True(ErrorLog() = String.Empty, ErrorLog())
        End Using
        ' Pupil 1 has ◎ in Yobi1 from the Z key and pupil 2 has ○ typed in Yobi2; the other item
        ' stays empty for each.
        Assert.Equal({"T010001|◎|", "T010002||○"}, Rows(_DBFile, "SELECT JidoId, Yobi1, Yobi2 FROM D_AYUMI_JIDO WHERE Gaki = 1 ORDER BY JidoId").ToArray())
        ' With no saved symbols, the default keys Z ◎, X ○ and C △ are written for teacher T01 and
        ' grade 3.
        Assert.Equal({"◎|○|△"}, Rows(_DBFile, "SELECT KigoZ, KigoX, KigoC FROM M_AYUMI_YOBI WHERE TeacherId = 'T01' AND Nen = 3").ToArray())
    End Sub

    '所見一覧の今の学期の所見の列
    Private Const COL_S_Hyoka As Integer = 5

    ''' <summary>
    ''' 所見一覧（通知表の作成の総合所見「一覧表入力」）：全員の所見を入れると印刷の一覧表と Excel のブック（検印欄 1 つ）に出て、閉じると児童ごとに保存される
    ''' </summary>
    <Fact>
    Public Sub 所見一覧は全員の所見を入れて印刷とExcelに出し閉じると保存する()
        ログイン()
        検印("校長")
        ' In this list row 0 holds the term label and pupils start at row 1, unlike the learning
        ' list, where they start at row 3.
        _Dialogs.Enqueue(Sub(dlg)
                             Dim spr As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1")
                             '学期表示：今の学期の所見の列（SpreadCol.HYOUKA）
                             Assert.True(spr.ActiveSheet.Columns(COL_S_Hyoka).Visible)
                             Assert.Equal("1学期", spr.ActiveSheet.Cells(0, COL_S_Hyoka).Text)
                             Assert.Equal("小野 さくら", spr.ActiveSheet.Cells(1, 1).Text)
                             Input(spr, 1, COL_S_Hyoka, "よくがんばりました。")
                             Input(spr, 2, COL_S_Hyoka, "進んで発表しました。")
                             ' The three clicks open modal dialogs in this order: seal count for
                             ' print, the report viewer, seal settings for Excel, then the save
                             ' dialog. The steps queued below follow that same order.
                             Click(Find(Of Control)(dlg, "btnPrint"))
                             Click(Find(Of Control)(dlg, "btnExcel"))
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        '印刷：検印の数を決めると、一覧表の表示（ComViewer）に児童ごとの所見が出る
        _Dialogs.Enqueue(Sub(kenin) Click(Find(Of Control)(kenin, "btnOK")))
        ' The viewer step fills this list, and it is read only after 所見一覧を開く returns.
        Dim texts As New List(Of String)
        _Dialogs.Enqueue(Sub(viewer)
                             ' Every page of the report document is walked, and the text of its
                             ' PageText items is collected so the comments can be found in the
                             ' printed output.
                             For Each pg In CType(viewer, ComReport.ComViewer).Report.Document.Pages
                                 texts.AddRange(pg.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)().Select(Function(t) t.Text))
                             Next
                             ' Closing the viewer lets the print click return, so the next click,
                             ' Excel, can run.
                             viewer.Close()
                         End Sub)
        'Excel：出力の設定（検印）を OK で、保存先のブックに児童ごとの所見が書かれる
        Dim strFile As String = Path.Combine(_Dir, "所見.xlsx")
        _Dialogs.Enqueue(Sub(kenin) Click(Find(Of Control)(kenin, "btnOK")))
        _Files.Enqueue(strFile)
        所見一覧を開く()
        ' Closing saved each pupil's comment for term 1 in D_AYUMI_JIDO.
        Assert.Equal({"T010001|よくがんばりました。", "T010002|進んで発表しました。"}, Rows(_DBFile, "SELECT JidoId, Syoken FROM D_AYUMI_JIDO WHERE Gaki = 1 ORDER BY JidoId").ToArray())
        Assert.Contains("よくがんばりました。", texts)
        Assert.Contains("進んで発表しました。", texts)
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim cells As List(Of String) = wb.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("よくがんばりました。", cells)
            Assert.Contains("進んで発表しました。", cells)
        End Using
        Assert.Contains("校長", ShapeTexts(strFile))
    End Sub

    ''' <summary>
    ''' 外国語活動の所見一覧（通知表の作成の外国語を所見形式にして所見を入れ「一覧表入力」）の Excel：出力の設定を OK で、
    ''' 保存先のブック（3年は補助簿の雛形の写し）に児童ごとの所見が書かれる
    ''' </summary>
    <Fact>
    Public Sub 外国語活動の所見一覧はExcelに児童の所見を書く()
        ログイン()
        Dim strFile As String = Path.Combine(_Dir, "外国語活動の記録.xlsx")
        _Dialogs.Enqueue(Sub(dlg)
                             Dim spr As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1")
                             Assert.Equal("小野 さくら", spr.ActiveSheet.Cells(1, 1).Text)
                             Click(Find(Of Control)(dlg, "btnExcel"))
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        ' Only the seal settings dialog needs a step; the save dialog is answered from _Files.
        _Dialogs.Enqueue(Sub(kenin) Click(Find(Of Control)(kenin, "btnOK")))
        _Files.Enqueue(strFile)
        外国語活動の所見一覧を開く("英語の歌を楽しく歌いました。")
        ' The file dialog is answered separately and never recorded, so only the list and the seal
        ' dialog appear.
        Assert.Equal({"F_SyokenIchiran", "ComKenin"}, _Seen.ToArray())
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            ' Single throws unless the book has exactly one sheet.
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
            '所見は 3 つの観点の列（C～E）の後の F 列
            Assert.Equal({"小野 さくら", "英語の歌を楽しく歌いました。"}, {ws.Cell("B3").GetString(), ws.Cell("F3").GetString()})
        End Using
    End Sub

    '外国語活動の所見一覧の学期ごとの所見の列（_Col_EHyoka1～3）と学期表示の所見の列（_Col_EHyoka）
    Private Const COL_G_Hyoka1 As Integer = 5
    ''' <summary>
    ''' In single-term display the current term's comment is in column 8. In all-term display,
    ''' columns 5, 6 and 7 hold terms 1, 2 and 3.
    ''' </summary>
    Private Const COL_G_Hyoka As Integer = 8

    ''' <summary>
    ''' 外国語活動の所見一覧の全学期表示：今の学期の所見を打ち込んで全学期表示にすると 3 つの学期の所見が並び、
    ''' Excel（全学期の雛形の写し）の C～E 列に学期ごとの所見が書かれる
    ''' </summary>
    <Fact>
    Public Sub 外国語活動の所見一覧は全学期表示で学期ごとの所見をExcelに書く()
        ログイン()
        ' Terms 2 and 3 are written for pupil 1 before the screen opens, so the all-term display
        ' has something to show besides the text typed for term 1.
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, LSyoken) VALUES (?, 2024, 2, ?)", "T010001", "アルファベットを読めました。")
        db.ExecuteParams("INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, LSyoken) VALUES (?, 2024, 3, ?)", "T010001", "進んで英語で話しました。")
        db.DisConnect(True)
        Dim strFile As String = Path.Combine(_Dir, "外国語活動の記録_全学期.xlsx")
        _Dialogs.Enqueue(Sub(dlg)
                             Dim spr As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1")
                             ' The term-1 text is typed into column 8, the current-term column,
                             ' before the display is switched.
                             Input(spr, 1, COL_G_Hyoka, "英語の歌を楽しく歌いました。")
                             Dim rdb As RadioButton = Find(Of RadioButton)(dlg, "rdbDisp2")
                             rdb.Select()
                             rdb.Checked = True
                             ' Range(5, 3) yields columns 5, 6 and 7, which must show the typed
                             ' term-1 text followed by the seeded terms 2 and 3.
                             Assert.Equal({"英語の歌を楽しく歌いました。", "アルファベットを読めました。", "進んで英語で話しました。"},
                                          Enumerable.Range(COL_G_Hyoka1, 3).Select(Function(c) spr.ActiveSheet.Cells(1, c).Text).ToArray())
                             Click(Find(Of Control)(dlg, "btnExcel"))
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        _Dialogs.Enqueue(Sub(kenin) Click(Find(Of Control)(kenin, "btnOK")))
        _Files.Enqueue(strFile)
        外国語活動の所見一覧を開く()
        Assert.Equal({"F_SyokenIchiran", "ComKenin"}, _Seen.ToArray())
        ' Only term 1 was edited and saved, and LSyoken <> '' leaves out pupil 2, who has no
        ' comment.
        Assert.Equal({"T010001|英語の歌を楽しく歌いました。"}, Rows(_DBFile, "SELECT JidoId, LSyoken FROM D_AYUMI_JIDO WHERE Gaki = 1 AND LSyoken <> '' ORDER BY JidoId").ToArray())
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheets.Single()
            ' Row 3 holds pupil 1: the name in B and the three terms in C, D and E.
            Assert.Equal({"小野 さくら", "英語の歌を楽しく歌いました。", "アルファベットを読めました。", "進んで英語で話しました。"},
                         {ws.Cell("B3").GetString(), ws.Cell("C3").GetString(), ws.Cell("D3").GetString(), ws.Cell("E3").GetString()})
        End Using
    End Sub

    ''' <summary>
    ''' 所見一覧の語尾の変換：全児童を です・ます調 → である調 にすると、2人の所見の文ごとの語尾が変わって保存される
    ''' </summary>
    <Fact>
    Public Sub 所見一覧の語尾の変換は全児童の所見の文末を変える()
        ログイン()
        ' Both pupils get polite-form comments for term 1. Pupil 1 has two sentences, so the check
        ' shows that each sentence ending changes, not just the last one.
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        db.ExecuteParams("INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, Syoken) VALUES (?, 2024, 1, ?)", "T010001", "よく発表していました。計算ができます。")
        db.ExecuteParams("INSERT INTO D_AYUMI_JIDO (JidoId, Nendo, Gaki, Syoken) VALUES (?, 2024, 1, ?)", "T010002", "進んで発表しています。")
        db.DisConnect(True)
        _Dialogs.Enqueue(Sub(dlg)
                             ' btnWordChanged opens F_EndWordChangedSettei, answered by the second
                             ' step: all pupils and the first word option. "よく発表していました。計算ができます。"
                             ' becomes "よく発表していた。計算ができる。".
                             Click(Find(Of Control)(dlg, "btnWordChanged"))
                             Dim spr As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpread1")
                             Assert.Equal("よく発表していた。計算ができる。", spr.ActiveSheet.Cells(1, COL_S_Hyoka).Text)
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        _Dialogs.Enqueue(Sub(settei)
                             Find(Of RadioButton)(settei, "rdbJido2").Checked = True
                             Find(Of RadioButton)(settei, "rdbWord1").Checked = True
                             Click(Find(Of Control)(settei, "btnOK"))
                         End Sub)
        所見一覧を開く()
        Assert.Equal({"F_SyokenIchiran", "F_EndWordChangedSettei"}, _Seen.ToArray())
        ' The conversion reached pupil 2 as well, and closing saved both changed texts.
        Assert.Equal({"T010001|よく発表していた。計算ができる。", "T010002|進んで発表している。"}, Rows(_DBFile, "SELECT JidoId, Syoken FROM D_AYUMI_JIDO WHERE Gaki = 1 ORDER BY JidoId").ToArray())
    End Sub

    ''' <summary>
    ''' 生活の記録（メニューの 特活出欠行動の記録）：Z・X キーで記号（◎・○）が入って A・B として数えられ、印刷・Excel（検印欄 1 つ）に出て、閉じると児童ごとに保存される
    ''' </summary>
    <Fact>
    Public Sub 生活の記録の一覧は記号キーの評価を数えて印刷とExcelに出し閉じると保存する()
        ログイン()
        検印("校長")
        ' Row 1, column 3 is the heading of the first item. Pupils are rows 3 and 4, and rows 5
        ' and 6 hold the per-item counts.
        _Dialogs.Enqueue(Sub(dlg)
                             Dim gak As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(dlg, "FpSpreadGak")
                             Assert.Equal("あいさつや返事がしっかりできる", gak.ActiveSheet.Cells(1, 3).Text)
                             Dim move As MethodInfo = GetType(FarPoint.Win.Spread.FpSpread).GetMethod("MoveActiveCell", BindingFlags.Instance Or BindingFlags.NonPublic)
                             ' The grid gets focus so the key sent after each move reaches it.
                             gak.Focus()
                             move.Invoke(gak, New Object() {3, 3})
                             キー(gak, Keys.Z)
                             move.Invoke(gak, New Object() {4, 3})
                             キー(gak, Keys.X)
                             move.Invoke(gak, New Object() {3, 4})
                             Assert.Equal("◎", gak.ActiveSheet.Cells(3, 3).Text)
                             Assert.Equal("○", gak.ActiveSheet.Cells(4, 3).Text)
                             '項目ごとの ◎・○ の数（フッター）
                             Assert.Equal("1", gak.ActiveSheet.Cells(5, 3).Text)
                             Assert.Equal("1", gak.ActiveSheet.Cells(6, 3).Text)
                             Click(Find(Of Control)(dlg, "btnPrint"))
                             Click(Find(Of Control)(dlg, "btnExcel"))
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        '印刷・Excel の設定を OK で、Excel は保存先のブックに児童と記号が書かれる
        _Dialogs.Enqueue(Sub(settei) Click(Find(Of Control)(settei, "btnOK")))
        _Dialogs.Enqueue(Sub(settei) Click(Find(Of Control)(settei, "btnOK")))
        Dim strFile As String = Path.Combine(_Dir, "学校生活のようす.xlsx")
        _Files.Enqueue(strFile)
        Menu("特活出欠行動の記録")
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        ' The symbols are stored as letters: pupil 1's ◎ as A and pupil 2's ○ as B, both under
        ' RenNo 1, the first item.
        Assert.Equal({"T010001|1|A", "T010002|1|B"}, Rows(_DBFile, "SELECT JidoId, RenNo, Hyoka FROM D_AYUMI_SEIKATSU WHERE Gaki = 1 AND Hyoka <> '' ORDER BY JidoId").ToArray())
        Using wb As New ClosedXML.Excel.XLWorkbook(strFile)
            Dim cells As List(Of String) = wb.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("佐藤 はると", cells)
            Assert.Contains("◎", cells)
            Assert.Contains("○", cells)
        End Using
        Assert.Contains("校長", ShapeTexts(strFile))
    End Sub

    ''' <summary>
    ''' 生活の記録（メニューの 特活出欠行動の記録）：学期の欄に年間があり、年間を選ぶと年間の表示の切替と評価の貼り付けが出る
    ''' </summary>
    <Fact>
    Public Sub 生活の記録の一覧は年間を選ぶと年間の表示になる()
        ログイン()
        _Dialogs.Enqueue(Sub(dlg)
                             一覧から選ぶ(Find(Of ComControl.ComHimaGakiCombo)(dlg, "cmbGaki"), "年　間")
                             Assert.True(Find(Of Control)(dlg, "pnlNenkan").Visible)
                             Assert.True(Find(Of Control)(dlg, "btnPasteHyoka").Visible)
                             Click(Find(Of Control)(dlg, "btnClose"))
                         End Sub)
        Menu("特活出欠行動の記録")
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
    End Sub

    ''' <summary>
    ''' 所見一覧（指導要録）：学期の欄に年間があり、年間では「１～３学期の評価を貼り付け」が出て、全児童の１～３学期の所見を
    ''' 年間の所見に貼り付け、閉じると保存する（指導要録資料の作成はこのコードにない画面なので、その画面と同じく先生・学級の情報を渡して開く）
    ''' </summary>
    <Fact>
    Public Sub 指導要録の所見一覧は年間で各学期の所見を年間に貼り付ける()
        ログイン()
        ' Terms 1 to 3 each get a comment for pupil 1, such as "1学期の所見", to be pasted into the
        ' annual record.
        For gaki As Integer = 1 To 3
            Execute(_DBFile, "INSERT INTO D_JIDO_INFO (JidoId, Nendo, Gaki, Syoken) VALUES (?, 2024, ?, ?)", "T010001", gaki, gaki & "学期の所見")
        Next
        ' TCN and CL are built while the global connection is open, and the connection is closed
        ' again before the screen opens.
        ComDB.DBGlobal.G_DB.Connect()
        Dim tcn As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.通知表の作成, ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, "T01", 3, False, True)
        Dim cl As New ComClass.CL(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, tcn, "T01", "T01C001", ComShare.CS.clsCst.メニューNO.通知表の作成)
        ComDB.DBGlobal.G_DB.DisConnect(True)
        '貼り付けの設定：全児童
        _Dialogs.Enqueue(Sub(opt)
                             Find(Of RadioButton)(opt, "rdbJido2").Checked = True
                             Click(Find(Of Control)(opt, "btnOK"))
                         End Sub)
        ' ExecMode, C_TCN and C_CL are set before Show, so the screen loads in record mode with
        ' this teacher and class.
        Using frm As New PRJ_Ayumi.F_SyokenIchiran
            frm.ExecMode = PRJ_Ayumi.F_SyokenIchiran.起動モード.指導要録
            frm.C_TCN = tcn
            frm.C_CL = cl
            frm.Show()
            Application.DoEvents()
            Dim btn As Control = Find(Of Control)(frm, "btnGakiPaste")
            ' The paste button starts hidden and appears only after the annual term is chosen.
            Assert.False(btn.Visible)
            一覧から選ぶ(Find(Of ComControl.ComHimaGakiCombo)(frm, "cmbGaki"), "年　間")
            Assert.True(btn.Visible)
            ' The click opens F_PasteOption modally, answered by the queued all-pupils step.
            Click(btn)
            Click(Find(Of Control)(frm, "btnClose"))
        End Using
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        Assert.Equal({"F_PasteOption"}, _Seen.ToArray())
        ' The annual row is stored with Gaki 9 and holds the three term comments joined with CRLF,
        ' in term order.
        Assert.Equal({"T010001|1学期の所見" & vbCrLf & "2学期の所見" & vbCrLf & "3学期の所見"}, Rows(_DBFile, "SELECT JidoId, Syoken FROM D_JIDO_INFO WHERE Gaki = 9 AND Syoken <> ''").ToArray())
    End Sub

    ''' <summary>
    ''' 所見一覧（指導要録・特別支援の教科ごと）：教科の 7 つめ（_KYOUKACD 6、通知表の教科コード 11）で前回値の貼り付けをすると、
    ''' 全児童の各学期の所見がその教科の欄（Hyoka7）に入り、閉じると保存する
    ''' </summary>
    <Fact>
    Public Sub 指導要録特別支援の所見一覧は教科コード11の前回値を貼り付ける()
        ログイン()
        ' A term-1 comment is written for subject code 11, and the paste is expected to read it.
        Execute(_DBFile, "INSERT INTO D_AYUMI_TOKUGAKU (JidoId, Nendo, Gaki, SubjectCd, Hyoka) VALUES (?, 2024, 1, 11, ?)", "T010001", "係の仕事をした")
        ComDB.DBGlobal.G_DB.Connect()
        Dim tcn As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.通知表の作成, ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, "T01", 3, False, True)
        '学級のデータは特別支援の通知表・指導要録の所見を読むメニューで
        Dim cl As New ComClass.CL(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, tcn, "T01", "T01C001", ComShare.CS.clsCst.メニューNO.クラス編集_特別活動_通知表)
        ComDB.DBGlobal.G_DB.DisConnect(True)
        '貼り付けの設定：全児童
        _Dialogs.Enqueue(Sub(opt)
                             Find(Of RadioButton)(opt, "rdbJido2").Checked = True
                             Click(Find(Of Control)(opt, "btnOK"))
                         End Sub)
        Using frm As New PRJ_Ayumi.F_SyokenIchiran
            frm.ExecMode = PRJ_Ayumi.F_SyokenIchiran.起動モード.指導要録特別支援
            frm.C_TCN = tcn
            frm.C_CL = cl
            '教科は開く画面が渡す（7 つめ：0 から数えて 6）
            frm._KYOUKACD = 6
            frm.Show()
            Application.DoEvents()
            ' The second format option is chosen before pasting.
            Find(Of RadioButton)(frm, "rdbKeisiki2").Checked = True
            Click(Find(Of Control)(frm, "btnPasteAyumi"))
            Click(Find(Of Control)(frm, "btnClose"))
        End Using
        Assert.True(_Errors.Count = 0, String.Join(vbLf, _Seen) & vbLf & String.Join(vbLf, _Errors))
        Assert.True(ErrorLog() = String.Empty, ErrorLog())
        Assert.Equal({"F_PasteOption"}, _Seen.ToArray())
        ' Index 6 is the seventh subject, so the pasted comment lands in Hyoka7 of
        ' D_SIDO_TOKUGAKU.
        Assert.Equal({"T010001|係の仕事をした"}, Rows(_DBFile, "SELECT JidoId, Hyoka7 FROM D_SIDO_TOKUGAKU WHERE Hyoka7 <> ''").ToArray())
    End Sub

End Class
