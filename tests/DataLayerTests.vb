Imports System.IO
Imports ComLib.DB
Imports Xunit

''' <summary>
''' システムマスタ（TaldeLix の LIST_SY_*）と教材マスタ（ComTangen の LIST_FX_*）を、出荷する SQL から作った
''' SQLite ファイルで確かめる
''' </summary>
Public Class DataLayerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the temp path, named with a new GUID, so database files
    ''' from different tests never collide. Dispose removes the folder afterwards.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "DataLayerTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ' The login test depends on this year: of T01's two class rows, the 2023 one is ignored
        ' and the 2024 one (3年2組, C2024) is chosen.
        ComShare.GL.clsGlobal.G_Nendo = 2024
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes the database files too. Each test disconnects in its
        ' Finally block before this runs, so no file is still held open.
        Directory.Delete(_Dir, True)
    End Sub

    <Fact>
    Public Sub SystemMastersLoadAndFindByCode()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            Dim sy As New TaldeLix.SY(db)
            ' A found code returns its name. A code that is not in the shipped data (maker 99,
            ' machine PC-01) still returns an item rather than Nothing, with its text fields
            ' empty.
            Assert.Equal("算数", sy.L_SY_SUBJECT.FindData(3).SubjectNm)
            Assert.Equal("光文書院", sy.L_SY_MAKER.FindData("01").MakerNm)
            Assert.Equal(String.Empty, sy.L_SY_MAKER.FindData("99").MakerNm)
            Assert.Equal(String.Empty, sy.L_SY_MACHINE.FindData("PC-01").TeacherId)
        Finally
            ' This sits in Finally so the file is released even when an assertion fails.
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub MachineKeepsTheLastTeacher()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' 初めてのマシンは新しい行を足す
            Dim mac As TaldeLix.SY_MACHINE = New TaldeLix.LIST_SY_MACHINE(db).FindData("PC-01")
            ' A miss returns a blank item, so the key and the teacher are filled in before saving.
            mac.MachineId = "PC-01"
            mac.TeacherId = "T01"
            mac.updateM_MACHINE(db)

            ' 次の起動では読んだ行を書き換える
            mac = New TaldeLix.LIST_SY_MACHINE(db).FindData("PC-01")
            ' A new list reads the row back, which shows the first save really inserted it.
            Assert.Equal("T01", mac.TeacherId)
            mac.TeacherId = "T02"
            mac.updateM_MACHINE(db)

            Dim list As New TaldeLix.LIST_SY_MACHINE(db)
            ' Only one row remains after the second save, so that save rewrote the existing row
            ' instead of adding another.
            Assert.Single(list.LIST)
            Assert.Equal("T02", list.FindData("PC-01").TeacherId)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub LoginListsSplitTeachersByKind()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' ExecuteParams fills the ? placeholders by position. TeacherKbn 0, 1 and 2 are
            ' expected to land in LIST_TAN, LIST_SENKA and LIST_ALL respectively.
            Dim sql As String = "INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn) VALUES (?, 2024, ?, ?)"
            db.ExecuteParams(sql, "T01", "山田", 0)
            db.ExecuteParams(sql, "T02", "佐藤", 1)
            db.ExecuteParams(sql, "T03", "鈴木", 2)
            ' T01 has a class in both 2023 and 2024, so the login must pick the row for the
            ' current year.
            sql = "INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, 0, ?, 'T01', 1)"
            db.ExecuteParams(sql, 2023, 2, "1", "C2023")
            db.ExecuteParams(sql, 2024, 3, "2", "C2024")

            Dim login As New TaldeLix.LIST_SY_LOGIN(db)
            Dim tan As TaldeLix.SY_LOGIN = Assert.Single(login.LIST_TAN)
            Assert.Equal("T01", tan.TeacherId)
            Assert.Equal(3, tan.Nen)
            Assert.Equal("C2024", tan.ClassId)
            ' With ShowClassName on, the text becomes name + 先生 + (年 組) taken from the chosen
            ' class.
            tan.ShowClassName = True
            Assert.Equal("山田先生(3年2組)", tan.ToString())
            Assert.Equal("T02", Assert.Single(login.LIST_SENKA).TeacherId)
            Assert.Equal("T03", Assert.Single(login.LIST_ALL).TeacherId)

            ' 登録した先生は読み直すと入る
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn) VALUES ('T04', 2024, '田中', 0)")
            ' A list built earlier does not see new rows until Reload, after which T04 follows
            ' T01.
            login.Reload()
            Assert.Equal({"T01", "T04"}, login.LIST_TAN.Select(Function(x) x.TeacherId).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub TextbookUnitsOfAGradeLoadFromTheFixedDB()
        Dim fix As clsDB = NewDB(_Dir, "fixdata.db", "fix.sql")
        Try
            ' This grade-4 test, page and unit are the counter-case: the unit exists in S_TANGEN,
            ' but its test belongs to another grade.
            fix.Execute("INSERT INTO S_TEST (TestCd, Nen, Nendo, Gaki, SubjectCd) VALUES ('01403010101', 4, 2024, 1, 3)", False)
            fix.Execute("INSERT INTO S_PAGE (Nendo, TestCd, RenNo, TangenCd) VALUES (2024, '01403010101', 1, '4030101')", False)
            fix.Execute("INSERT INTO S_TANGEN (Nendo, TangenCd, TangenNm) VALUES (2024, '4030101', '大きい数')", False)

            ' 学年を渡すと、その学年のテストに載る単元だけ
            Dim tangen As New ComTangen.LIST_FX_TANGEN(fix, 3)
            ' The 17 grade-3 units all come from fix.sql itself.
            Assert.Equal(17, tangen.LIST.Count)
            Assert.Equal("わり算", tangen.FindData(2024, "3030103").TangenNm)
            ' The grade-4 unit was filtered out, so the lookup misses and returns a blank name.
            Assert.Equal(String.Empty, tangen.FindData(2024, "4030101").TangenNm)
        Finally
            fix.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub UnitDiagnosesFollowTheTeachersUnits()
        Dim main As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Dim sql As String = "INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd) VALUES (?, ?, ?, 1, ?, ?)"
        ' T01's subject-3 unit should match. T02's unit (other teacher) and T01's subject-6 unit
        ' are there to be excluded.
        main.ExecuteParams(sql, "T01", 2024, 3, 3, "3030103")
        main.ExecuteParams(sql, "T02", 2024, 3, 3, "3030104")
        main.ExecuteParams(sql, "T01", 2024, 3, 6, "3060101")
        ' The yearly database is closed here; the list reaches it later through P_CURRENTDB.
        main.DisConnect(True)

        Dim fix As clsDB = NewDB(_Dir, "fixdata.db", "fix.sql")
        Try
            sql = "INSERT INTO S_SINDAN_TAN_ID (SindanId, Nendo, TangenCd, Hyoka, TaidoFlg) VALUES (?, 2024, ?, ?, 0)"
            ' Two diagnoses share unit 3030103 and differ only in Hyoka. S3 sits on T02's unit and
            ' S4 on the subject-6 unit, so only S1 and S2 should be read.
            fix.ExecuteParams(sql, "S1", "3030103", "A")
            fix.ExecuteParams(sql, "S2", "3030103", "B")
            fix.ExecuteParams(sql, "S3", "3030104", "A")
            fix.ExecuteParams(sql, "S4", "3060101", "A")

            ' 年度データベースを HIMA として付け、その先生の学年・５教科の単元の診断だけを読む
            ComShare.GL.Path.P_CURRENTDB = Path.Combine(_Dir, "data.db")
            ' The grade filter uses this global; T01's units are all grade 3.
            ComShare.GL.clsGlobal.G_Nen = 3
            Dim sindan As New ComTangen.LIST_FX_SINDAN_TAN_ID(fix, {"T01"})
            Assert.Equal({"S1", "S2"}, sindan.LIST.Select(Function(x) x.SindanId).ToArray())
            ' Year, unit and Hyoka together are needed to tell S2 from S1.
            Assert.Equal("S2", sindan.FindData(2024, "3030103", "B").SindanId)
            ' 付けた HIMA は外してある
            Assert.Equal(0, fix.Fill("SELECT * FROM pragma_database_list WHERE name = 'HIMA'").Rows.Count)
        Finally
            fix.DisConnect(True)
        End Try
    End Sub

End Class
