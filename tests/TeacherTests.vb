Imports System.IO
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 先生のデータ（ComTeacher の TC・TCN）を、出荷する SQL（028_PRJLOGON/src/Data/main.sql）から作った
''' SQLite ファイルで確かめる
''' </summary>
Public Class TeacherTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, named with a GUID in "N" format (no hyphens).
    ''' Runs therefore never share a database file, and Dispose deletes the folder with everything
    ''' in it.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "TeacherTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ' The fixture treats 2024 as the current year (C23 is filed under 2023), so the global
        ' year is set to match before any TC is built.
        ComShare.GL.clsGlobal.G_Nendo = 2024
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>main.sql から作った新しいデータベースに、先生 T01（3年2組・3年1組の担任、3年算数の専科）を入れる</summary>
    Private Function NewDB() As clsDB
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs parent directories from the test binaries until it reaches the folder that holds
        ' the shipped main.sql.
        While Not File.Exists(Path.Combine(dir.FullName, "028_PRJLOGON", "src", "Data", "main.sql"))
            dir = dir.Parent
        End While
        Dim dbFile As String = Path.Combine(_Dir, "2024data.db")
        Assert.True(clsDB.CreateDataBase(dbFile))
        Dim db As New clsDB
        db.Connect(dbFile, False)
        ' The new file gets the shipped schema first, so the fixture inserts below run against the
        ' real tables.
        db.Execute(File.ReadAllText(Path.Combine(dir.FullName, "028_PRJLOGON", "src", "Data", "main.sql")), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, TeacherNm, TeacherKbn, Gakisei, F1, T1, F2, T2, F3, T3) VALUES (?, ?, 0, 0, 1, 4, 5, 9, 10, 12)", "T01", "山田 花子")
        Dim sql As String = "INSERT INTO M_CLASS (ClassId, Nendo, Nen, Kumi, ClassKbn, TeacherId, ClassNo) VALUES (?, ?, ?, ?, 0, ?, ?)"
        ' C32 and C31 are T01's classes for 2024. C23 belongs to T01 but is from 2023, and C33
        ' belongs to T02, so those two should be left out of T01's list.
        db.ExecuteParams(sql, "C32", 2024, 3, "2", "T01", 2)
        db.ExecuteParams(sql, "C31", 2024, 3, "1", "T01", 1)
        db.ExecuteParams(sql, "C23", 2023, 2, "1", "T01", 1)
        db.ExecuteParams(sql, "C33", 2024, 3, "3", "T02", 3)
        ' J1 and J2 go into C31 and J3 into C32, which gives headcounts of 2 and 1. ClassId and
        ' ClassIdJido get the same value.
        For Each jido As String() In {New String() {"J1", "C31"}, New String() {"J2", "C31"}, New String() {"J3", "C32"}}
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (JidoId, ClassId, ClassIdJido) VALUES (?, ?, ?)", jido(0), jido(1), jido(1))
        Next
        ' T01 is a specialist only for the pair grade 3 and subject 3.
        db.ExecuteParams("INSERT INTO M_SENKA_TANTO (TeacherId, Nen, SubjectCd) VALUES (?, ?, ?)", "T01", 3, 3)
        Return db
    End Function

    <Fact>
    Public Sub TeacherLoadsOwnClassesOfTheYearAndSubjects()
        Dim db As clsDB = NewDB()
        Try
            ' Building the TC is what loads the teacher, the classes and the specialist subjects
            ' from db.
            Dim tc As New ComTeacher.TC(db, New TaldeLix.SY(db), "T01")

            Assert.Equal("山田 花子", tc.D_TC_INFO.TeacherNm)
            ' 今年度の自分のクラスだけを学年・クラス番号の順に、児童数と担任名を付けて
            Assert.Equal({"C31", "C32"}, tc.L_TC_CLASS.LIST.Select(Function(x) x.ClassId).ToArray())
            ' In list order C31, C32, the headcounts come from the three child rows: two in C31,
            ' one in C32.
            Assert.Equal({2, 1}, tc.L_TC_CLASS.LIST.Select(Function(x) x.Ninzu).ToArray())
            Assert.Equal("山田 花子", tc.L_TC_CLASS.LIST(0).TeacherNm)
            ' 専科の教科は学年ごと
            Assert.True(tc.CheckSenkaSubject(3, 3))
            ' Only the exact pair (3, 3) that was inserted matches. Subject 1 in grade 3 and
            ' subject 3 in grade 4 both fail.
            Assert.False(tc.CheckSenkaSubject(3, 1))
            Assert.False(tc.CheckSenkaSubject(4, 3))
        Finally
            ' Closing in Finally releases the connection even when an assertion fails, before
            ' Dispose removes the folder.
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub HojoItemsOfAGradeSaveAndReload()
        Dim db As clsDB = NewDB()
        Try
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            ' The TCN is built for the 補助簿入力 menu and grade 3. The new database has no items yet,
            ' so its list starts empty.
            Dim tcn As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.補助簿入力, db, sy, tc, "T01", 3, False, False)
            Assert.Empty(tcn.L_TC_TANGEN_HOJO.LIST)

            ' 補助簿の項目（観点は親 13・子 51 を一つの値で持つ）を保存する
            Dim hojo As New ComTeacher.TC_TANGEN_HOJO With {.TeacherId = "T01", .Nen = 3, .SubjectCd = 3, .TangenCd = "3030101", .RenNo = 1, .KantenNm = "主体的に学習に取り組む態度", .Komoku = "ノート"}
            ' GetKanten packs parent 13 and child 51 into one value. The lookup below calls it the
            ' same way, so both sides use the same key.
            hojo.KantenCd = ComShare.clsUtil.GetKanten(13, 51)
            tcn.L_TC_TANGEN_HOJO.SetData(hojo)
            ' After saving, a fresh TCN is built, so the check reads the item back from the
            ' database instead of from this object's list.
            tcn.L_TC_TANGEN_HOJO.updateM_TANGEN_HOJO()

            Dim again As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.補助簿入力, db, sy, tc, "T01", 3, False, False)
            ' The arguments to FindData follow the values set on hojo: grade 3, unit "3030101",
            ' the packed viewpoint and sequence number 1.
            Dim saved As ComTeacher.TC_TANGEN_HOJO = again.L_TC_TANGEN_HOJO.FindData(3, "3030101", ComShare.clsUtil.GetKanten(13, 51), 1)
            Assert.Equal("ノート", saved.Komoku)
            Assert.Equal("主体的に学習に取り組む態度", saved.KantenNm)
            ' 他の学年の一覧には出ない
            Assert.Empty(New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.補助簿入力, db, sy, tc, "T01", 4, False, False).L_TC_TANGEN_HOJO.LIST)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

End Class
