Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 学級と児童のデータ（003 児童名簿 F_CLASS_JIDO、012 クラス別成績一覧表、013 前学年の復習）を、
''' 出荷する SQL から作った年度データベースで画面を開いて確かめる。画面の操作はボタンのクリックと
''' グリッドのセルへの入力で行い、メッセージは出さない（G_ShowMessage = False）。
''' </summary>
Public Class ClassDataTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the temp path, made unique by a GUID in "N" format (32
    ''' hex digits, no hyphens), so databases and CSV or Excel files from one test never meet
    ''' another's.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "ClassDataTests_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' This single file is where the three database paths in the constructor point, and the file
    ''' that ログイン builds and SavedNames reads back.
    ''' </summary>
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")
    ''' <summary>画面の読み込みで起きた例外は、エラーの画面を出さずにテストへ投げる</summary>
    Private ReadOnly _例外 As Threading.ThreadExceptionEventHandler = Sub(sender, e) Throw New InvalidOperationException(e.Exception.ToString(), e.Exception)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this resets the shared globals before every
    ''' test; tests that change P_DBPass, G_TeacherId, G_ClassId or G_SubjectCd rely on it.
    ''' </summary>
    Public Sub New()
        ' While a ThreadException handler is attached, Windows Forms sends unhandled UI-thread
        ' exceptions to it instead of showing its error dialog; the handler rethrows, so a failing
        ' form load fails the test instead of blocking it.
        AddHandler Application.ThreadException, _例外
        Directory.CreateDirectory(_Dir)
        ' These login globals match the rows that ログイン inserts: year 2024, teacher T01 with
        ' TeacherKbn 0, class T01C01 in grade 3.
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_TeacherKbn = 0
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ' Message boxes stay off for all tests; only the Excel test turns them on briefly, and
        ' Dispose sets the flag back to True.
        ComShare.GL.clsGlobal.G_ShowMessage = False
        ComShare.GL.clsGlobal.G_Waiting = New Form
        ' All three database paths name the same temp file; the test that reads another teacher's
        ' roll repoints P_DBPass after login.
        ComShare.GL.Path.P_DBPass = _DBFile
        ComShare.GL.Path.P_ORIGINALDB = _DBFile
        ComShare.GL.Path.P_CURRENTDB = _DBFile
        ComShare.GL.Path.P_TemporaryPath = _Dir
        ' Points at the "Excel" folder next to the test assembly, where the Excel output test
        ' looks for its workbook.
        ComShare.GL.Path.P_ExcelPass = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel")
    End Sub

    ''' <summary>
    ''' The handler is removed first, and the global connection is closed before the folder holding
    ''' the database file is deleted recursively.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.ThreadException, _例外
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        ComShare.GL.clsGlobal.G_ShowMessage = True
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>SQL から作ったデータベース（切断して返す）に、続けて SQL を流す</summary>
    Private Shared Sub NewDB(ByVal prmFile As String, ByVal prmSql As String, ByVal ParamArray prmRows As Object()())
        ' Creation must report success, or the test stops here; the named script (main.sql or
        ' mgmt.sql) then runs on a fresh connection.
        Assert.True(clsDB.CreateDataBase(prmFile))
        Dim db As New clsDB
        db.Connect(prmFile, False)
        db.Execute(DataSql(prmSql), False)
        For Each row As Object() In prmRows
            ' Element 0 of each row is the SQL and the rest are its positional ? values, so counts
            ' must match: the D_JIDO row has six ? marks and six values after its SQL, and rows
            ' with literal values pass an empty array.
            db.ExecuteParams(CStr(row(0)), row.Skip(1).ToArray())
        Next
        ' The connection is closed so the form under test opens the file itself.
        db.DisConnect(True)
    End Sub

    ''' <summary>担任 T01（3年1組 T01C01）のデータベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く</summary>
    Private Sub ログイン(ByVal ParamArray prmRows As Object()())
        ' Teacher and class rows go first and the caller's rows after them, so pupil rows for
        ' T01C01 come after their class; 先生のデータを読む then reads T01 from the finished file.
        Dim rows As New List(Of Object())
        ' Matches the constructor globals: teacher T01, year 2024, TeacherKbn 0; the last four
        ' columns are all 0.
        rows.Add(New Object() {"INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei, NiniHanei, Security) VALUES (?, ?, ?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0, 0, 0})
        ' Class 3年1組: Nen 3, Kumi "1" as text, ClassKbn 0, ClassId T01C01, ClassNo 1.
        rows.Add(New Object() {"INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1})
        rows.AddRange(prmRows)
        NewDB(_DBFile, "main.sql", rows.ToArray())

        先生のデータを読む(_DBFile, "T01")
    End Sub

    ''' <summary>児童 1 人（D_JIDO と D_JIDO_CLASS）の行</summary>
    Private Shared Function Pupil(ByVal prmClassId As String, ByVal prmJidoId As String, ByVal prmMeiboNo As Integer, ByVal prmName As String) As Object()()
        ' Two rows per pupil: D_JIDO puts the pupil in the class, and D_JIDO_CLASS repeats the
        ' class in both ClassId columns and uses the roll number as SyusekiNo too, so roll order
        ' equals attendance order.
        Return {New Object() {"INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex, TenFlg) VALUES (?, ?, ?, ?, ?, ?, 0)", prmJidoId, 2024, prmClassId, prmName, "", "1"},
                New Object() {"INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", prmClassId, prmClassId, prmJidoId, prmMeiboNo, prmMeiboNo}}
    End Function

    ''' <summary>保存された学級の児童名（名簿順）</summary>
    Private Function SavedNames(ByVal prmClassId As String) As String()
        ' Uses its own connection, not G_DB, so the names come from the file; the tests compare
        ' the array element by element, so the order LIST returns is checked too.
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        Try
            Return New ComClass.LIST_JD_BASE(db, Nothing, prmClassId).LIST.Select(Function(x) x.Name).ToArray()
        Finally
            ' Closed in Finally so a failing read still releases the file before Dispose deletes
            ' it.
            db.DisConnect(True)
        End Try
    End Function

    ''' <summary>児童名簿（クラス情報の変更）を開く</summary>
    Private Shared Function OpenMeibo() As PRJ_ClassJido.F_CLASS_JIDO
        ' TitleName and UpdMode are set before Show because the form's Load event runs inside the
        ' first Show; DoEvents then handles pending messages before the test touches the grid.
        Dim frm As New PRJ_ClassJido.F_CLASS_JIDO
        frm.TitleName = "児童名簿・学期制の変更"
        frm.UpdMode = True
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Tests treat row 1 as the first pupil, with column 2 name, 3 reading and 4 sex.
    ''' </summary>
    Private Shared Function MeiboSheet(ByVal frm As Form) As FarPoint.Win.Spread.SheetView
        Return Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
    End Function

    ''' <summary>名簿に入れた 2 人は「登録して戻る」で保存され、開き直すと名簿順の行に出る</summary>
    <Fact>
    Public Sub 名簿に入れた二人は登録して戻ると保存され開き直すと同じ行に出る()
        ログイン()

        ' Using disposes the form even when an assertion inside fails.
        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            Dim sheet As FarPoint.Win.Spread.SheetView = MeiboSheet(frm)
            sheet.Cells(1, 2).Value = "小野 さくら"
            sheet.Cells(1, 3).Value = "おの さくら"
            sheet.Cells(1, 4).Value = "女"
            sheet.Cells(2, 2).Value = "佐藤 はると"
            sheet.Cells(2, 3).Value = "さとう はると"
            sheet.Cells(2, 4).Value = "男"
            ' The assertion accepts either a closed or a hidden form after the save.
            Click(frm.btnClose)
            Assert.True(frm.IsDisposed OrElse Not frm.Visible)
        End Using

        ' Read through a separate connection, so this proves both names reached the file, in roll
        ' order.
        Assert.Equal({"小野 さくら", "佐藤 はると"}, SavedNames("T01C01"))

        ' A second, fresh form has to load the saved rows into the same cells.
        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            Dim sheet As FarPoint.Win.Spread.SheetView = MeiboSheet(frm)
            Assert.Equal("小野 さくら", sheet.Cells(1, 2).Text)
            Assert.Equal("おの さくら", sheet.Cells(1, 3).Text)
            Assert.Equal("女", sheet.Cells(1, 4).Text)
            Assert.Equal("佐藤 はると", sheet.Cells(2, 2).Text)
            Assert.Equal("男", sheet.Cells(2, 4).Text)
            ' An empty row 3 shows that no extra pupil was written.
            Assert.Equal(String.Empty, sheet.Cells(3, 2).Text)
        End Using
    End Sub

    ''' <summary>
    ''' 名簿の読み込み: 今年度のデータベース（別のファイル）の別の先生のクラスを選んで呼び込むと、その児童が
    ''' 名簿に入り、登録すると自分のクラスの児童になる
    ''' </summary>
    <Fact>
    Public Sub 別のデータベースのクラスを選んで呼び込んだ児童が名簿に入り登録される()
        ' Same file name as the main database but in an "other" subfolder, since both share the
        ' 2024 name.
        Dim other As String = Path.Combine(_Dir, "other", "2024data.db")
        Directory.CreateDirectory(Path.GetDirectoryName(other))
        Dim rows As New List(Of Object())
        rows.Add(New Object() {"INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn) VALUES (?, ?, ?, ?)", "T02", 2024, "鈴木", 0})
        rows.Add(New Object() {"INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "2", 0, "T02C01", "T02", 1})
        rows.AddRange(Pupil("T02C01", "T020001", 1, "青木 ゆい"))
        rows.AddRange(Pupil("T02C01", "T020002", 2, "石川 そら"))
        NewDB(other, "main.sql", rows.ToArray())
        ログイン()
        ' 今年度の名簿はこのファイルから読む
        ComShare.GL.Path.P_DBPass = other

        ' With P_DBPass now on the other file, the combo must list only that file's class, built
        ' from Nendo, Nen, Kumi and TeacherNm: 2024, 3, "2", 鈴木.
        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            Dim cmbMeibo As ComboBox = Find(Of ComboBox)(frm, "cmbMeibo")
            Assert.Equal({"2024年度 3年2組 鈴木先生"}, cmbMeibo.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray())
            cmbMeibo.SelectedIndex = 0
            ' Reading fills grid rows 1 and 2 in the MeiboNo order of the other file.
            Click(Find(Of Control)(frm, "btnRead"))

            Dim sheet As FarPoint.Win.Spread.SheetView = MeiboSheet(frm)
            Assert.Equal("青木 ゆい", sheet.Cells(1, 2).Text)
            Assert.Equal("石川 そら", sheet.Cells(2, 2).Text)
            Click(frm.btnClose)
        End Using

        ' SavedNames reads the main file, so the pupils were stored under the logged-in class
        ' T01C01, not T02C01.
        Assert.Equal({"青木 ゆい", "石川 そら"}, SavedNames("T01C01"))
    End Sub

    ''' <summary>
    ''' 専科の先生（3年算数、クラス 3年1組）の名簿: 組に自分のクラスが出て、今年度の担任のクラスを選んで呼び込んだ
    ''' 児童が名簿に入り、登録すると自分のクラスの児童になる
    ''' </summary>
    <Fact>
    Public Sub 専科の先生の名簿は担任のクラスの児童を呼び込んで登録する()
        ' T02 has TeacherKbn 1, and its class has ClassKbn 1 but the same grade and Kumi "1" as
        ' T01C01; M_SENKA_TANTO gives it grade 3, subject 3.
        Dim rows As New List(Of Object())
        rows.Add(New Object() {"INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei, NiniHanei, Security) VALUES (?, ?, ?, ?, ?, ?, ?)", "T02", 2024, "佐藤", 1, 0, 0, 0})
        rows.Add(New Object() {"INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 1, "T02C01", "T02", 1})
        rows.Add(New Object() {"INSERT INTO M_SENKA_TANTO (TeacherId, Nen, SubjectCd) VALUES (?, ?, ?)", "T02", 3, 3})
        rows.AddRange(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        rows.AddRange(Pupil("T01C01", "T010002", 2, "佐藤 はると"))
        ログイン(rows.ToArray())
        ' ログイン builds the file and reads T01 first, so the globals switch to T02 afterwards and
        ' T02's data is read again.
        ComShare.GL.clsGlobal.G_TeacherId = "T02"
        ComShare.GL.clsGlobal.G_TeacherKbn = 1
        ComShare.GL.clsGlobal.G_ClassId = "T02C01"
        先生のデータを読む(_DBFile, "T02")

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' The Kumi box shows "1", the Kumi of T02C01.
            Assert.Equal("1", Find(Of ComboBox)(frm, "cmbKumiEx").Text)
            Dim cmbMeibo As ComboBox = Find(Of ComboBox)(frm, "cmbMeibo")
            ' P_DBPass was reset to the main file, so the combo offers the homeroom class 3年1組 of
            ' 山田 from the same database.
            Assert.Equal({"2024年度 3年1組 山田先生"}, cmbMeibo.Items.Cast(Of Object)().Select(Function(x) x.ToString()).ToArray())
            cmbMeibo.SelectedIndex = 0
            Click(Find(Of Control)(frm, "btnRead"))
            Click(frm.btnClose)
        End Using

        ' The copied pupils are saved under the specialist's class T02C01.
        Assert.Equal({"小野 さくら", "佐藤 はると"}, SavedNames("T02C01"))
    End Sub

    ''' <summary>名簿順: 2 人目を選んで「上へ」を押すと入れ替わり、その順で保存される</summary>
    <Fact>
    Public Sub 上へで入れ替えた名簿順が保存される()
        Dim rows As New List(Of Object())
        rows.AddRange(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        rows.AddRange(Pupil("T01C01", "T010002", 2, "佐藤 はると"))
        ログイン(rows.ToArray())

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' Selects the second pupil's name cell before pressing 上へ.
            MeiboSheet(frm).SetActiveCell(2, 2)
            Click(Find(Of Control)(frm, "btnUp"))
            Assert.Equal("佐藤 はると", MeiboSheet(frm).Cells(1, 2).Text)
            Click(frm.btnClose)
        End Using

        ' The swapped order is what reaches the file.
        Assert.Equal({"佐藤 はると", "小野 さくら"}, SavedNames("T01C01"))
    End Sub

    ''' <summary>一括インポート: 児童ID の列に ID の入った CSV を読むと、その児童が名簿に入る</summary>
    <Fact>
    Public Sub 児童IDの入ったCSVを読むと児童が名簿に入る()
        ログイン()
        ' The data row has 34 fields, like the header: seven values, then 27 commas (26 plus one),
        ' so fields 8 to 33 are empty and field 34, 児童ID, holds T010001.
        Dim file As String = Path.Combine(_Dir, "meibo.csv")
        Dim header As String = "年度,年,組,番号,氏名,ふりがな,性別,生年,生月,生日,転入年,転入月,転入日,保護者,児童との関係,郵便番号,住所,電話番号,携帯番号," & _
                               "緊急連絡先１,緊急連絡先２,緊急連絡先との関係,家族氏名１,家族続柄１,家族氏名２,家族続柄２,家族氏名３,家族続柄３,家族氏名４,家族続柄４,家族氏名５,家族続柄５,メモ,児童ID"
        ' UTF8Encoding(False) writes no byte order mark, so the first header field is exactly 年度.
        IO.File.WriteAllText(file, header & vbCrLf & "2024,3,1,1,小野 さくら,おの さくら,女" & New String(","c, 26) & ",T010001" & vbCrLf, New Text.UTF8Encoding(False))
        ' The file dialog takes its paths from this queue in order; one import needs one file.
        Dim files As New Queue(Of String)({file})

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' Each form is answered through BeginInvoke, so the answer runs later on that form's
            ' thread; forms not matched below are left alone.
            WithDialogs(Sub() Click(Find(Of Control)(frm, "btnReadSido")),
                        Sub(f) f.BeginInvoke(New MethodInvoker(
                            Sub()
                                If TypeOf f Is PRJ_ClassJido.F_SidoImport Then
                                    Find(Of RadioButton)(f, "rdbType1").Checked = True
                                    PressButton(Find(Of Control)(f, "btnOK"))
                                ElseIf TypeOf f Is PRJ_ClassJido.F_CsvCheck Then
                                    PressButton(Find(Of Control)(f, "btnOK"))
                                ElseIf f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
                                    AnswerFileDialog(f, files)
                                End If
                            End Sub)))
            ' Row 1 holds the imported name, and column 4 the sex from the CSV.
            Assert.Equal("小野 さくら", MeiboSheet(frm).Cells(1, 2).Text)
            Assert.Equal("女", MeiboSheet(frm).Cells(1, 4).Text)
        End Using
    End Sub

    ''' <summary>
    ''' 右の列と名簿の読み込みのボタンは、どれもその場所でクリックを受ける（画像の無いボタンが重ならない）。
    ''' 自動ふりがなの場所のクリックは、クラス編成ではなく自動ふりがなを切り替える。
    ''' </summary>
    <Fact>
    Public Sub 名簿の画面のボタンはどれもその場所でクリックを受ける()
        ログイン()

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' cmbMeibo is checked along with the buttons.
            For Each name As String In {"btnClassHen", "btnFName", "btnUp", "btnDown", "btnManagement1", "btnSansyo", "cmbMeibo", "btnRead"}
                Dim ctl As Control = Find(Of Control)(frm, name)
                ' The hit test at the centre (integer division, e.g. width 75 gives x 37) must
                ' return the control itself, so nothing else lies on top of it there.
                Assert.Same(ctl, ControlAt(ctl, New Drawing.Point(ctl.Width \ 2, ctl.Height \ 2)))
            Next
            Dim btnFName As ComControl.ComHimaButton = Find(Of ComControl.ComHimaButton)(frm, "btnFName")
            ' The click goes to whatever sits at btnFName's centre, so the image name proves the
            ' furigana toggle got it.
            Click(ControlAt(btnFName, New Drawing.Point(btnFName.Width \ 2, btnFName.Height \ 2)))
            Assert.Equal("B_自動ふりがなON", btnFName.ImageName)
        End Using
    End Sub

    ''' <summary>名前をすべて消した名簿（児童のいないクラス）は登録せず、画面を閉じない</summary>
    <Fact>
    Public Sub 名前をすべて消した名簿は登録しない()
        Dim rows As New List(Of Object())
        rows.AddRange(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        rows.AddRange(Pupil("T01C01", "T010002", 2, "佐藤 はると"))
        ログイン(rows.ToArray())

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' Both pupils' names are blanked, leaving a roll with no names.
            MeiboSheet(frm).Cells(1, 2).Value = String.Empty
            MeiboSheet(frm).Cells(2, 2).Value = String.Empty
            Click(frm.btnClose)
            ' The form must stay open after the refused save.
            Assert.True(frm.Visible)
        End Using

        ' The file still holds both original names in roll order.
        Assert.Equal({"小野 さくら", "佐藤 はると"}, SavedNames("T01C01"))
    End Sub

    ''' <summary>学年の名簿から選ぶ画面: 50 人をまとめて右へ移しても 45 人までしか入らない</summary>
    <Fact>
    Public Sub 学年の名簿から選べるのは45人まで()
        ログイン()
        Dim list As New List(Of PRJ_ClassJido.JidoInfo)
        For i As Integer = 1 To 50
            ' Kumi is (i - 1) \ 25 + 1, so pupils 1 to 25 are in 組 "1" and 26 to 50 in 組 "2";
            ' SyusekiNo runs 1 to 50.
            list.Add(New PRJ_ClassJido.JidoInfo With {.Kumi = CStr((i - 1) \ 25 + 1), .SyusekiNo = i, .Name = "児童" & i, .Furigana = "じどう", .Sex = "男"})
        Next

        Using frm As New PRJ_ClassJido.F_CLASS_JIDOU_CHOICE
            ' C_TC is the teacher data that ログイン placed in G_TC; all properties are set before
            ' Show.
            frm.C_TC = ComDB.DBGlobal.G_TC
            frm.JidoList = list
            frm.Nendo = 2023
            frm.DataNen = 2
            frm.Nen = 3
            frm.Kumi = "1"
            frm.Show()
            Application.DoEvents()

            ' 左の表の全員を選び、右の表へドラッグする
            Dim left As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadL")
            Dim right As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpreadR")
            ' AddSelection(row, column, rowCount, columnCount) selects rows 1 to 50 and every
            ' column, leaving out row 0.
            left.ActiveSheet.AddSelection(1, 0, 50, left.ActiveSheet.ColumnCount)
            ' The non-public Control.OnMouseUp and OnDragDrop are called through reflection, on
            ' the left grid and then the right, as a move.
            GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(left, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(right, {New DragEventArgs(Nothing, 0, 5, 5, DragDropEffects.Move, DragDropEffects.Move)})

            Click(Find(Of Control)(frm, "btnOK"))
            ' Only 45 of the 50 come back, and the first and last indexes show they are 児童1 to
            ' 児童45 in order.
            Assert.Equal(45, frm.Result.Count)
            Assert.Equal("児童1", frm.Result(0).Name)
            Assert.Equal("児童45", frm.Result(44).Name)
        End Using
    End Sub

    ''' <summary>
    ''' クラス編成: 1クラス担当で学年の設定（評価の表示名と補助評価）がある先生が登録し直しても、その設定は変わらない
    ''' </summary>
    <Fact>
    Public Sub クラス編成を1クラスで登録し直しても評価の表示名は変わらない()
        ログイン(New Object() {"INSERT INTO M_SENSEI_FNC (TeacherId, Nendo, Nen, AHyoji, BHyoji, CHyoji, HojoHyokaFlg) VALUES (?, ?, ?, ?, ?, ?, ?)", "T01", 2024, 3, "よい", "ふつう", "がんばろう", 0})
        ' 番号で終わるクラス ID（先生の登録が付けるのと同じ形）にする
        Execute(_DBFile, "UPDATE M_CLASS SET ClassId = 'T01001'")
        ' Follows the ClassId changed just above, and T01's data is read again with it.
        ComShare.GL.clsGlobal.G_ClassId = "T01001"
        先生のデータを読む(_DBFile, "T01")
        ' A second database is built in the test folder from its own script; the returned
        ' connection is closed at once.
        ComShare.GL.Path.P_FixPass = Path.Combine(_Dir, "2024fixdata.db")
        TestSupport.NewDB(_Dir, "2024fixdata.db", "fix.sql").DisConnect(True)

        Using frm As PRJ_ClassJido.F_CLASS_JIDO = OpenMeibo()
            ' Only the class setup form (F_CLASS) is answered: one class, grade "3", Kumi "1",
            ' then OK.
            WithDialogs(Sub() Click(Find(Of Control)(frm, "btnClassHen")),
                        Sub(f) f.BeginInvoke(New MethodInvoker(
                            Sub()
                                If TypeOf f Is PRJ_ClassSensei.F_CLASS Then
                                    Find(Of RadioButton)(f, "rdbSingle").Checked = True
                                    Find(Of ComControl.ComClassicComboBox)(f, "cmbNen").SelectedValue = "3"
                                    Find(Of Control)(f, "txtKumi").Text = "1"
                                    PressButton(Find(Of Control)(f, "btnOK"))
                                End If
                            End Sub)))
        End Using

        ' Rows joins each row's columns with "|", so exactly one row must remain, still holding
        ' the three names and flag 0.
        Assert.Equal({"よい|ふつう|がんばろう|0"}, Rows(_DBFile, "SELECT AHyoji, BHyoji, CHyoji, HojoHyokaFlg FROM M_SENSEI_FNC WHERE TeacherId = 'T01' AND Nen = 3").ToArray())
    End Sub

    ''' <summary>
    ''' クラス別成績一覧表: 全校管理データのクラスの到達率と評価、学年平均を出し、印刷では 5 つ目の観点まで
    ''' 出す（2019 年度の旧観点、算数）
    ''' </summary>
    <Fact>
    Public Sub クラス別成績一覧表は管理データの到達率と評価を出し五つ目の観点まで印刷する()
        Dim kanten As New List(Of Object())
        For k As Integer = 1 To 5
            ' Five viewpoints for subject 3, named 旧観点1 to 旧観点5.
            kanten.Add(New Object() {"INSERT INTO S_KANTEN (SubjectCd, KantenCd, RyoikiCd, KantenNm, KantenRkNm, KantenSeiNm) VALUES (3, ?, 0, ?, ?, ?)", k, "旧観点" & k, "旧" & k, "旧観点" & k})
        Next
        ログイン(kanten.ToArray())

        ' A separate management database from mgmt.sql.
        Dim mgmt As String = Path.Combine(_Dir, "Management.db")
        Dim rows As New List(Of Object())
        rows.Add(New Object() {"INSERT INTO M_CLASS (Nendo, Nen, Kumi, GakiSei) VALUES (2019, 3, '1', 0)"})
        rows.Add(New Object() {"INSERT INTO M_CLASS (Nendo, Nen, Kumi, GakiSei) VALUES (2019, 3, '2', 0)"})
        For k As Integer = 1 To 5
            ' Class 1 gets 85.6 - k, so viewpoint 1 is 84.6 and viewpoint 5 is 80.6; class 2 is
            ' always 40.0 and the grade row always 62.3.
            rows.Add(New Object() {"INSERT INTO D_CLASS_SEISEKI (Nendo, Nen, Kumi, Gaki, SubjectCd, KantenCd, Totatsu, RyoikiCd) VALUES (2019, 3, '1', 1, 3, ?, ?, 0)", k, 85.6 - k})
            rows.Add(New Object() {"INSERT INTO D_CLASS_SEISEKI (Nendo, Nen, Kumi, Gaki, SubjectCd, KantenCd, Totatsu, RyoikiCd) VALUES (2019, 3, '2', 1, 3, ?, ?, 0)", k, 40.0})
            rows.Add(New Object() {"INSERT INTO D_NEN_SEISEKI (Nendo, Nen, Gaki, SubjectCd, KantenCd, Totatsu, RyoikiCd) VALUES (2019, 3, 1, 3, ?, ?, 0)", k, 62.3})
        Next
        NewDB(mgmt, "mgmt.sql", rows.ToArray())
        ' Both globals are set before the form is created.
        ComShare.GL.Path.P_ManagementPass = mgmt
        ComShare.GL.clsGlobal.G_SubjectCd = 3

        Dim texts As New List(Of String)
        Using frm As New PRJ_ClassSeiseki.F_ClassSeiseki
            ' MenuNo is set before Show, like the roll form's properties.
            frm.MenuNo = ComShare.CS.clsCst.メニューNO.クラス別一覧
            frm.Show()
            Application.DoEvents()

            ' 1組は到達率（上の行）と評価（下の行）、2組の評価、学年平均
            Dim sheet As FarPoint.Win.Spread.SheetView = Find(Of ComSpread.ComSpread)(frm, "FpSpread1").ActiveSheet
            Assert.Equal("旧観点1", sheet.Cells(1, 2).Text)
            ' The grid label has two spaces between parts, unlike the printed label checked at the
            ' end.
            Assert.Equal("3  年  1  組", sheet.Cells(3, 0).Text)
            ' 84.6 is 85.6 - 1, class 1's viewpoint 1.
            Assert.Equal("84.6", sheet.Cells(3, 2).Text)
            Assert.Equal("A", sheet.Cells(4, 2).Text)
            ' Row 6 is class 2's evaluation row; class 2 has 40.0 for every viewpoint.
            Assert.Equal("C", sheet.Cells(6, 2).Text)
            Assert.Equal("学年平均", sheet.Cells(7, 0).Text)
            Assert.Equal("62.3", sheet.Cells(7, 2).Text)

            ' 印刷: 教科を選ぶ画面は OK、プレビューは頁の文字を取って閉じる
            WithDialogs(Sub() Click(frm.btnPrint),
                        Sub(f As Form)
                            ' Text items are taken from every preview page before it is closed;
                            ' every other form is answered with OK. This handler does not use
                            ' BeginInvoke.
                            If TypeOf f Is ComReport.ComViewer Then
                                For Each pg In CType(f, ComReport.ComViewer).Report.Document.Pages
                                    texts.AddRange(pg.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.PageText)().Select(Function(t) t.Text))
                                Next
                                f.Close()
                            Else
                                Click(Find(Of Control)(f, "btnOK"))
                            End If
                        End Sub)
        End Using

        Assert.Contains("旧観点5", texts)
        ' 80.6 is 85.6 - 5, which is printed only if the fifth viewpoint is.
        Assert.Contains("80.6", texts)
        Assert.Contains("3 年 2 組", texts)
    End Sub

    ''' <summary>前学年の復習: 表と裏の得点を入れて戻ると D_TEICHAKU に保存される</summary>
    <Fact>
    Public Sub 前学年の復習の得点は戻ると保存される()
        Dim rows As New List(Of Object())
        rows.AddRange(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        rows.AddRange(Pupil("T01C01", "T010002", 2, "佐藤 はると"))
        ログイン(rows.ToArray())
        ' Set before the form opens.
        ComShare.GL.clsGlobal.G_SubjectCd = 3

        Dim subject As Integer
        Using frm As New PRJ_Teichaku.F_Teichaku
            frm.Show()
            Application.DoEvents()
            ' Read after the form has loaded; the query below uses this value, not the constant 3.
            subject = ComShare.GL.clsGlobal.G_SubjectCd

            ' 1 人目（2 行目）の表 80・裏 70 を入れて、セルを離れる
            Dim spread As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            ' Focus goes to the grid first, then cell (2, 2), the first pupil's 表 score.
            spread.Select()
            spread.ActiveSheet.SetActiveCell(2, 2)
            spread.ActiveSheet.Cells(2, 2).Value = 80
            spread.ActiveSheet.Cells(2, 3).Value = 70
            ' Closing must hide the form once the scores are saved.
            Click(frm.btnClose)
            Assert.False(frm.Visible)
        End Using

        Dim db As New clsDB
        db.Connect(_DBFile, False)
        Try
            ' Exactly one row for the first pupil and subject must hold 80 and 70.
            Dim dt As DataTable = db.FillParams("SELECT Tokuten1, Tokuten2, Ketsu FROM D_TEICHAKU WHERE JidoId = ? AND SubjectCd = ?", "T010001", subject)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(80, CInt(dt.Rows(0)("Tokuten1")))
            Assert.Equal(70, CInt(dt.Rows(0)("Tokuten2")))
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>前学年の復習の全クリア（はい）：入力中のセルの得点も消え、セルを移っても戻らず、消えたまま保存される</summary>
    <Fact>
    Public Sub 前学年の復習の全クリアは入力中の得点も消して保存する()
        ログイン(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        ComShare.GL.clsGlobal.G_SubjectCd = 3

        Using frm As New PRJ_Teichaku.F_Teichaku
            frm.Show()
            Application.DoEvents()
            ' 表 80・裏 70 を打ち込み、裏のセルは入力中のまま
            Dim spread As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            spread.Select()
            ' The non-public FpSpread.MoveActiveCell is called through reflection to reach cell
            ' (2, 2).
            GetType(FarPoint.Win.Spread.FpSpread).GetMethod("MoveActiveCell", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(spread, New Object() {2, 2})
            キー(spread, Keys.D8, "8"c) : キー(spread, Keys.D0, "0"c) : キー(spread, Keys.Tab)
            キー(spread, Keys.D7, "7"c) : キー(spread, Keys.D0, "0"c)
            ' 「全児童の入力データをクリアします。よろしいですか？」に「はい」
            WithDialogs(Sub() ClickButton(frm, "btnClear"),
                        Sub(f) f.BeginInvoke(New Action(Sub() f.Controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Yes")).PerformClick())))
            キー(spread, Keys.Tab) : キー(spread, Keys.Tab)
            ' Two Tabs after the clear leave both cells empty, so the 70 still being typed was not
            ' written back.
            Assert.Equal({"", ""}, {spread.ActiveSheet.Cells(2, 2).Text, spread.ActiveSheet.Cells(2, 3).Text})
            Click(frm.btnClose)
        End Using

        ' One row remains, with -1 in both score columns.
        Assert.Equal({"T010001|-1|-1"}, Rows(_DBFile, "SELECT JidoId, Tokuten1, Tokuten2 FROM D_TEICHAKU").ToArray())
    End Sub

    ''' <summary>前学年の復習の Excel 出力：得点集計表のブックに児童と得点が入り、「保存しました。」と知らせる</summary>
    <Fact>
    Public Sub 前学年の復習のExcel出力はブックに書いて保存を知らせる()
        ログイン(Pupil("T01C01", "T010001", 1, "小野 さくら"))
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        Dim file As String = Path.Combine(_Dir, "step.xlsx")
        Dim texts As New List(Of String)

        Using frm As New PRJ_Teichaku.F_Teichaku
            frm.Show()
            Application.DoEvents()
            Dim spread As ComSpread.ComSpread = Find(Of ComSpread.ComSpread)(frm, "FpSpread1")
            spread.Select()
            ' Input enters "80" in the first pupil's 表 cell.
            Input(spread, 2, 2, "80")
            ' Messages are on only for the export, so the completion message appears and can be
            ' read.
            ComShare.GL.clsGlobal.G_ShowMessage = True
            WithDialogs(Sub() ClickButton(frm, "btnExcel"),
                        Sub(f)
                            ' Any form other than the message box is taken as the save dialog and
                            ' given the file path; the message text is read from its private
                            ' msgbox_text field.
                            If f.GetType().Name <> "MessageBoxForm" Then
                                SaveFileAs(f, file)
                            Else
                                texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                f.Close()
                            End If
                        End Sub)
            ' Set back before the form is disposed; Dispose sets it to True again anyway.
            ComShare.GL.clsGlobal.G_ShowMessage = False
        End Using

        ' Exactly one message was shown.
        Assert.Equal({"保存しました。"}, texts.ToArray())
        Using book As New ClosedXML.Excel.XLWorkbook(file)
            ' On the first sheet, row 6 holds the pupil: column 2 the name and column 3 the score
            ' as text.
            Assert.Equal({"小野 さくら", "80"}, {book.Worksheet(1).Cell(6, 2).GetFormattedString(), book.Worksheet(1).Cell(6, 3).GetFormattedString()})
        End Using
    End Sub

End Class
