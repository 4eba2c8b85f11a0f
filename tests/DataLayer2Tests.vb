Imports System.IO
Imports ComLib.DB
Imports Xunit

''' <summary>
''' 学級・児童データ（ComClass）と全校管理データ（ComZenkou）を、出荷する SQL から作った SQLite ファイルで確かめる
''' </summary>
Public Class DataLayer2Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a fresh folder, and Dispose removes it with everything in it.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "DataLayer2Tests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ' Lists that filter by year read G_Nendo, so it is set to 2024 before each test.
        ComShare.GL.clsGlobal.G_Nendo = 2024
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' Every pupil goes into class T01C01, and the roster number doubles as SyusekiNo.
    ''' </summary>
    Private Shared Sub AddPupil(ByVal db As clsDB, ByVal prmJidoId As String, ByVal prmMeiboNo As Integer, ByVal prmName As String)
        db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", prmJidoId, 2024, "T01C01", prmName, "", "1")
        db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C01", "T01C01", prmJidoId, prmMeiboNo, prmMeiboNo)
    End Sub

    ''' <summary>名簿：読み込み、名前の変更と児童の追加を保存し、読み直すと残っている（新しい児童は先生ID＋連番）</summary>
    <Fact>
    Public Sub PupilListLoadsAndSaves()
        ' The database is built in the test folder from the shipped main.sql and is used straight
        ' away. The Finally disconnects it.
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
            ' The pupils are inserted out of roster order, so the load order has to come from the
            ' roster number.
            AddPupil(db, "T010002", 2, "佐藤 はると")
            AddPupil(db, "T010001", 1, "小野 さくら")

            Dim list As New ComClass.LIST_JD_BASE(db, Nothing, "T01C01")
            ' 小野 (roster 1) comes first, even though 佐藤 was inserted first.
            Assert.Equal({"小野 さくら", "佐藤 はると"}, list.LIST.Select(Function(x) x.Name).ToArray())

            ' Renaming the item FindData returns changes what is saved, as the reload below shows.
            list.FindData("T010002").Name = "佐藤 ゆうと"
            ' The new pupil has no JidoId until it is saved.
            Dim newPupil As New ComClass.JD_BASE
            newPupil.ClassId = "T01C01"
            newPupil.ClassIdJido = "T01C01"
            newPupil.MeiboNo = 3
            newPupil.SyusekiNoSave = 3
            newPupil.Name = "田中 あおい"
            list.SetData(newPupil)

            Dim info As New ComTeacher.TC_INFO
            info.TeacherId = "T01"
            ' Both tables are written inside one transaction. updateD_JIDO takes the teacher info,
            ' whose TeacherId starts the new pupil's ID.
            db.BeginTransaction()
            list.updateD_JIDO(info)
            list.updateD_JIDO_CLASS()
            db.Commit()

            Dim again As New ComClass.LIST_JD_BASE(db, Nothing, "T01C01")
            Assert.Equal({"小野 さくら", "佐藤 ゆうと", "田中 あおい"}, again.LIST.Select(Function(x) x.Name).ToArray())
            ' The new ID is T01 followed by 0003, the next number after the two existing pupils.
            Assert.Equal("T010003", again.LIST(2).JidoId)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>全校管理：前年度のファイルの学級成績を、そのファイルの採用割合（A・B の境）で評価する</summary>
    <Fact>
    Public Sub ClassResultsOfThePreviousYearFileAreGradedByItsThresholds()
        ' The file name carries 2023, the previous year, and the file uses the management schema.
        Dim db As clsDB = NewDB(_Dir, "2023Management.db", "mgmt.sql")
        Try
            ' GetKanten(11, 0) gives the parent-only code 11000.
            Dim kanten As Integer = ComShare.clsUtil.GetKanten(11, 0)
            ' For grade 3, term 1, subject 3, kanten 11, the A boundary is 90 and the B boundary
            ' is 70.
            db.ExecuteParams("INSERT INTO M_SAIYO_KANTEN (Nendo, Nen, Gaki, SubjectCd, KantenCd, RitsuA, RitsuB) VALUES (?, ?, ?, ?, ?, ?, ?)", 2023, 3, 1, 3, 11, 90, 70)
            db.ExecuteParams("INSERT INTO D_CLASS_SEISEKI (Nendo, Nen, Kumi, Gaki, SubjectCd, KantenCd, RyoikiCd, Totatsu) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", 2023, 3, "1", 1, 3, 11, 0, 85.7)

            Dim zn As New ComZenkou.ZN(db, ComShare.CS.clsCst.メニューNO.観点別評価一覧表)
            Dim result As ComClass.JD_RESULT = zn.L_ZN_CLASS_SEISEKI.GetHyoka(2023, 3, "1", 1, 3, kanten)
            ' The stored 85.7 comes back as the whole number 85.
            Assert.Equal(85, result.TotatuRitu)
            ' 85 is below the A boundary of 90 but not below 70, so the grade is B.
            Assert.Equal("B", result.Hyoka)
            ' There is no row for class 2, so Hyoka is empty rather than an error.
            Assert.Equal(String.Empty, zn.L_ZN_CLASS_SEISEKI.GetHyoka(2023, 3, "2", 1, 3, kanten).Hyoka)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>全校管理：5年の学級の全教科の評価は、理科の観点の到達率も足して再判定する</summary>
    <Fact>
    Public Sub 五年の学級の全教科の評価は理科の観点も入れて判定する()
        Dim db As clsDB = NewDB(_Dir, "2023Management.db", "mgmt.sql")
        Try
            ' For grade 5, both subject 3 and subject 4 set A at 80 and B at 60.
            For Each subj As Integer In {3, 4}
                db.ExecuteParams("INSERT INTO M_SAIYO_KANTEN (Nendo, Nen, Gaki, SubjectCd, KantenCd, RitsuA, RitsuB) VALUES (?, ?, ?, ?, ?, ?, ?)", 2023, 5, 1, subj, 11, 80, 60)
            Next
            Dim sql As String = "INSERT INTO D_CLASS_SEISEKI (Nendo, Nen, Kumi, Gaki, SubjectCd, KantenCd, RyoikiCd, Totatsu) VALUES (2023, 5, '1', 1, ?, ?, ?, ?)"
            ' Subject 0 with ryoiki 99 holds the all-subject rate of 70. Subject 3 stores 90 and
            ' subject 4 stores 50.
            db.ExecuteParams(sql, 0, 0, 99, 70.0)
            db.ExecuteParams(sql, 3, 11, 0, 90.0)
            db.ExecuteParams(sql, 4, 11, 0, 50.0)

            Dim zn As New ComZenkou.ZN(db, ComShare.CS.clsCst.メニューNO.観点別評価一覧表)
            ' The test expects B for the all-subject row (subject 0, kanten 99) once the subject
            ' rows are taken into its judgement.
            Assert.Equal("B", zn.L_ZN_CLASS_SEISEKI.GetHyoka(2023, 5, "1", 1, 0, 99).Hyoka)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>生活の記録：前の年度の行があっても、読むのは今年度（G_Nendo）の評価だけ</summary>
    <Fact>
    Public Sub 生活の記録は今年度の評価だけを読む()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
            AddPupil(db, "T010001", 1, "小野 さくら")
            ' The 2023 row (C) and the 2024 row (A) share pupil, term and number; only the year
            ' differs.
            db.ExecuteParams("INSERT INTO D_AYUMI_SEIKATSU (JidoId, Nendo, Gaki, RenNo, Hyoka) VALUES (?, ?, ?, ?, ?)", "T010001", 2023, 1, 1, "C")
            db.ExecuteParams("INSERT INTO D_AYUMI_SEIKATSU (JidoId, Nendo, Gaki, RenNo, Hyoka) VALUES (?, ?, ?, ?, ?)", "T010001", 2024, 1, 1, "A")

            Dim list As New ComClass.LIST_JD_AYUMI_SEIKATSU(db, "T01C01")
            ' Only A is loaded, because the list reads just the G_Nendo rows.
            Assert.Equal({"A"}, list.LIST.Select(Function(x) x.Hyoka).ToArray())
            ' FindData reaches the same row by pupil, term 1 and number 1.
            Assert.Equal("A", list.FindData("T010001", 1, 1).Hyoka)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>週案メモ：同じ日に学級のメモがあっても、先生のメモには読み込まれず、新しく書いた先生のメモが保存される</summary>
    <Fact>
    Public Sub 先生の週案メモは学級のメモと同じ日でも保存される()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' The only memo that exists is a class memo for T01C01 on 20240510.
            db.ExecuteParams("INSERT INTO M_SYUUAN_MEMO (TeacherId, Nendo, ClassId, Date, YMemo, JMemo) VALUES (?, ?, ?, ?, ?, ?)", "T01", 2024, "T01C01", "20240510", "学級の予定", "学級の実施")

            ' The teacher-level list does not pick up the class memo, so it starts empty.
            Dim list As New ComClass.LIST_JD_SYUUAN_MEMO(db, "T01", ComClass.LIST_JD_SYUUAN_MEMO.Enum週案種別.先生単位, "")
            Assert.Empty(list.LIST)
            ' When FindData returns an item with no TeacherId, the test fills its key and adds it
            ' to LIST itself before saving.
            Dim memo As ComClass.JD_SYUUAN_MEMO = list.FindData("20240510")
            If String.IsNullOrEmpty(memo.TeacherId) Then
                memo.TeacherId = "T01"
                memo.Nendo = 2024
                memo.Date = "20240510"
                list.LIST.Add(memo)
            End If
            memo.YMemo = "先生の予定"
            memo.JMemo = "先生の実施"
            ' Save writes the teacher memo next to the class memo, not over it.
            list.Save()
        Finally
            db.DisConnect(True)
        End Try
        ' The teacher memo is stored with a single space as ClassId, which sorts before T01C01.
        Assert.Equal({" |先生の予定|先生の実施", "T01C01|学級の予定|学級の実施"}, Rows(Path.Combine(_Dir, "data.db"), "SELECT ClassId, YMemo, JMemo FROM M_SYUUAN_MEMO ORDER BY ClassId").ToArray())
    End Sub

    ''' <summary>時間割のコマ：先生単位で保存しても、同じ先生のクラス単位のコマと前年度のコマは消えず、読み込むのは先生単位の今年度のコマだけ</summary>
    <Fact>
    Public Sub 先生単位のコマを保存してもクラスのコマと前年度のコマは残る()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            Dim sql As String = "INSERT INTO M_JIKANWARI_KOMA (TeacherId, ClassId, Nendo, RenNo, Time, Name, Minutes, UseFlg) VALUES (?, ?, ?, 1, 1, ?, 45, 1)"
            ' Teacher-level rows have an empty ClassId. The three rows differ only in ClassId,
            ' year and Name.
            db.ExecuteParams(sql, "T01", "", 2024, "先生")
            db.ExecuteParams(sql, "T01", "T01C01", 2024, "クラス")
            db.ExecuteParams(sql, "T01", "", 2023, "前年度")

            Dim koma As New ComClass.LIST_JD_JIKANWARI_KOMA(db, "T01", ComClass.LIST_JD_JIKANWARI_KOMA.Enum週案種別.先生単位, "")
            ' Only the current year's teacher-level row is read; the class row and the 2023 row
            ' are skipped.
            Assert.Equal({"先生"}, koma.Select(Function(x) x.Name).ToArray())
            ' Save is expected to leave the class row and the previous-year row in place.
            koma.Save()

            ' The empty ClassId sorts first, and the year then orders the two teacher rows.
            Assert.Equal({"|2023|前年度", "|2024|先生", "T01C01|2024|クラス"},
                         Rows(Path.Combine(_Dir, "data.db"), "SELECT ClassId, Nendo, Name FROM M_JIKANWARI_KOMA ORDER BY ClassId, Nendo").ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>時間割：全校（ZENKO）の行と同じコマに先生の行がある時間割を保存して読み直しても、コマの科目は増えない</summary>
    <Fact>
    Public Sub 全校の行がある時間割を保存して読み直しても科目は増えない()
        ' The rows below are inserted for grade 3, matching G_Nen.
        ComShare.GL.clsGlobal.G_Nen = 3
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' Both rows sit in the same slot: weekday 1, time 1, sub number 1. T01 has subject 1
            ' and ZENKO has subject 3.
            Dim sql As String = "INSERT INTO M_JIKANWARI (TeacherId, ClassId, Nendo, RenNo, Weekday, Time, SubRenNo, SubjectCd, SubjectSeqNo, Minutes, Nen) VALUES (?, '', 2024, 1, 1, 1, 1, ?, ?, 45, 3)"
            db.ExecuteParams(sql, "T01", 1, 1)
            db.ExecuteParams(sql, "ZENKO", 3, 3)

            Dim list As New ComClass.LIST_JD_JIKANWARI(db, "T01", ComClass.LIST_JD_JIKANWARI.Enum週案種別.先生単位, "")
            ' The list is saved and then loaded again, to see whether the ZENKO subject gets
            ' stored a second time.
            list.Save("T01")
            list = New ComClass.LIST_JD_JIKANWARI(db, "T01", ComClass.LIST_JD_JIKANWARI.Enum週案種別.先生単位, "")
            ' After the round trip the slot still holds exactly subjects 1 and 3; a duplicate 3
            ' would fail the array comparison.
            Assert.Equal({1, 3}, list.FindData(0, 1, 1, 1).Modules.Select(Function(m) m.SubjectCd).OrderBy(Function(c) c).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>月別の出席：前年度の行もある児童のクラスを読み込むと、今年度の行だけが入る</summary>
    <Fact>
    Public Sub 月別の出席は今年度の行だけを読み込む()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
            AddPupil(db, "T010001", 1, "小野 さくら")
            Dim sql As String = "INSERT INTO D_SYUSSEKI_M (JidoId, Nendo, Gaki, Month, Jnichi) VALUES (?, ?, 1, 4, ?)"
            ' For the same pupil and month, the 2023 row has 18 days and the 2024 row has 20.
            db.ExecuteParams(sql, "T010001", 2023, 18)
            db.ExecuteParams(sql, "T010001", 2024, 20)

            Dim list As New ComClass.LIST_JD_SYUSSEKI_M(db, "T01C01")
            ' FindList returns only the 2024 row's 20.
            Assert.Equal({20}, list.FindList("T010001").Select(Function(x) x.Jnichi).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>出席簿備考：クラスの行を保存しても、ほかのクラスの児童の行と前年度の行は消えない</summary>
    <Fact>
    Public Sub 出席簿備考を保存してもほかのクラスと前年度の行は残る()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' Only T010001 is added to the class. T020001 has no pupil row, so it belongs to no
            ' class here.
            AddPupil(db, "T010001", 1, "小野 さくら")
            Dim sql As String = "INSERT INTO D_SYUSSEKI_BO (JidoId, Month, Day, TenNyuSyu, Nendo) VALUES (?, 4, 1, 1, ?)"
            ' There are rows for the class pupil in 2024 and 2023, and for the other pupil in
            ' 2024.
            db.ExecuteParams(sql, "T010001", 2024)
            db.ExecuteParams(sql, "T010001", 2023)
            db.ExecuteParams(sql, "T020001", 2024)

            Dim list As New ComClass.LIST_JD_SYUSSEKI_BO(db, "T01C01")
            ' Update on the class list runs with all three rows present.
            list.Update()
        Finally
            db.DisConnect(True)
        End Try
        ' All three rows survive. This query runs after the connection has been closed.
        Assert.Equal({"T010001|2023", "T010001|2024", "T020001|2024"},
                     Rows(Path.Combine(_Dir, "data.db"), "SELECT JidoId, Nendo FROM D_SYUSSEKI_BO ORDER BY JidoId, Nendo").ToArray())
    End Sub

    ''' <summary>出欠の集計（月集計）：まだ学期の情報の行がない児童にも、その児童の月の出席が入る</summary>
    <Fact>
    Public Sub 情報の行がない児童の出欠はその児童の月の行から集計する()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' The teacher ID and grade come from globals during the calculation.
            ComShare.GL.clsGlobal.G_TeacherId = "T01"
            ComShare.GL.clsGlobal.G_Nen = 3
            ' The teacher's setting row for grade 3 has Syuseki 1.
            db.ExecuteParams("INSERT INTO M_SENSEI_FNC (TeacherId, Nendo, Nen, Syuseki) VALUES (?, ?, ?, ?)", "T01", 2024, 3, 1)
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
            AddPupil(db, "T010001", 1, "小野 さくら")
            AddPupil(db, "T010002", 2, "佐藤 はると")
            ' Only Jnichi and Byouki vary; Teishi, Kibiki and Jiko are 0.
            Dim sql As String = "INSERT INTO D_SYUSSEKI_M (JidoId, Nendo, Gaki, Month, Jnichi, Teishi, Kibiki, Byouki, Jiko) VALUES (?, 2024, 1, 4, ?, 0, 0, ?, 0)"
            db.ExecuteParams(sql, "T010001", 20, 0)
            db.ExecuteParams(sql, "T010002", 18, 2)

            ' No info rows exist yet for these pupils.
            Dim info As New ComClass.LIST_JD_INFO(db, "T01C01")
            ' The call covers term 1 and class T01C01, with the pupil list and the monthly
            ' attendance passed in. The other two lists are Nothing.
            info.CalcSyusekiVal(New ComTeacher.TC(db, Nothing, "T01"), 1, "", "T01C01", New ComClass.LIST_JD_BASE(db, Nothing, "T01C01"),
                                Nothing, New ComClass.LIST_JD_SYUSSEKI_M(db, "T01C01"), Nothing)
            ' Pupil 1 has 20 days and no illness, giving 20. Pupil 2 has 18 days with 2 ill,
            ' giving 18 − 2 = 16.
            Assert.Equal({20, 16}, {info.FindData(1, "T010001").Syuseki, info.FindData(1, "T010002").Syuseki})
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>観点の到達率：観点の設定が見つからない設問の得点は、配点に入らないので到達率にも入れない</summary>
    <Fact>
    Public Sub 観点の設定がない設問の得点は観点の到達率に入らない()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' One teacher, one class and one pupil are the rows the lists below load from.
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
            AddPupil(db, "T010001", 1, "小野 さくら")
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 3, '0301', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 1)")
            ' Only question 1 has a kanten setting: 配点 50, A at 40, B at 25.
            db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('T01', 2024, 3, 1, 3, '0301', 0, 1, 11, 11, 50, 40, 25, 0)")
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            ' The CL carries the SY, TC and TCN objects built on the same database, and an empty
            ' test list that is filled below.
            Dim cl As New ComClass.CL With {.SY = sy, .TC = tc, .TCN = New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, sy, tc, "T01", 3, False, False),
                                            .L_JD_BASE = New ComClass.LIST_JD_BASE(db, Nothing, "T01C01"), .L_JD_TEST = New ComClass.LIST_JD_TEST() With {.LIST = New List(Of ComClass.JD_TEST)}}
            ' 導入順 1 は 50 点中 30 点、導入順 2 には観点の設定（M_KANTEN）がない
            For Each t As Integer() In {New Integer() {1, 30}, New Integer() {2, 50}}
                ' Both questions use kanten GetKanten(11, 11). Question 2 scores 50 but has no
                ' M_KANTEN row.
                cl.L_JD_TEST.LIST.Add(New ComClass.JD_TEST With {.JidoId = "T010001", .Gaki = 1, .SubjectCd = 3, .TangenCd = "0301", .Syosetsu = 0, .Nyujun = t(0), .KantenCd = ComShare.clsUtil.GetKanten(11, 11), .Tokuten = t(1), .Ketsu = 0})
            Next

            ' Rows with KantenRitu -1 carry no rate, so the first row that has a rate is taken.
            Dim kanten As ComClass.JD_KANTEN = New ComClass.LIST_JD_KANTEN(db, cl).FindList(1, "T010001", 3).First(Function(x) x.KantenRitu <> -1)
            ' Only question 1 counts: 30 of 50 is 60 percent, and 30 is below the A boundary of 40
            ' but not below 25, so the grade is B.
            Assert.Equal({"60", "B"}, {kanten.KantenRitu.ToString(), kanten.KantenHyoka})
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>診断文：単元を消すと、その単元の診断文だけに削除の印が付き、ほかの学期・教科の単元の診断文は残る</summary>
    <Fact>
    Public Sub 単元を消してもほかの学期と教科の単元の診断文は消さない()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
            AddPupil(db, "T010001", 1, "小野 さくら")
            ' 1学期の算数の単元 0301 は消してあり、2学期の算数の 0302 と1学期の理科の 0401 は残っている
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd) VALUES ('T01', 2024, 3, 2, 3, '0302')")
            ' Each surviving unit has an M_TANGEN row; 0301 has none.
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd) VALUES ('T01', 2024, 3, 1, 6, '0401')")
            ' Diagnosis rows exist for all three units, in subjects 3, 3 and 6.
            For Each t As Object() In {New Object() {3, "0301"}, New Object() {3, "0302"}, New Object() {6, "0401"}}
                db.ExecuteParams("INSERT INTO D_SINDAN_TAN (JidoId, Nendo, SubjectCd, TangenCd, Sindanbun) VALUES ('T010001', 2024, ?, ?, 'よくできました')", t(0), t(1))
            Next
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            Dim tcn As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, sy, tc, "T01", 3, False, False)
            Dim cl As New ComClass.CL With {.L_JD_BASE = New ComClass.LIST_JD_BASE(db, Nothing, "T01C01")}

            Dim sindan As New ComClass.LIST_JD_SINDAN_TAN(db, "T01C01")
            ' For term 1, subject 3, only 0301 lacks a unit row, so it alone is marked. 0302 is
            ' also subject 3, but it is in term 2 and keeps its unit.
            sindan.Delete(tc, tcn, cl, 1, 3)
            ' The row is marked with DelFlg rather than removed from LIST.
            Assert.Equal({"0301"}, sindan.LIST.Where(Function(x) x.DelFlg = 1).Select(Function(x) x.TangenCd).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>週案：斜線の入った月曜日で確認の印を付けると、斜線なしで保存してある週の行が変わる</summary>
    <Fact>
    Public Sub 斜線の入った月曜日で週案の確認の印が保存される()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' The saved Monday has no separators.
            db.ExecuteParams("INSERT INTO M_SYUUAN_SAVE (TeacherId, Nendo, ClassId, Monday, KakuninFlg) VALUES ('T01', 2024, 'T01C01', '20240513', 0)")
            Dim list As New ComClass.LIST_JD_SYUUAN_SAVE(db, "T01", ComClass.LIST_JD_SYUUAN_SAVE.Enum週案種別.クラス単位, "T01C01")
            ' The update passes the Monday with slashes, and the existing row has to be found and
            ' changed.
            list.UpdateKakuninFlag(New ComClass.JD_SYUUAN_SAVE With {.TeacherId = "T01", .ClassId = "T01C01", .Monday = "2024/05/13", .KakuninFlg = 1})
        Finally
            db.DisConnect(True)
        End Try
        ' There is still one row, still 20240513, now with KakuninFlg 1. No second row with
        ' slashes was added.
        Assert.Equal({"20240513|1"}, Rows(Path.Combine(_Dir, "data.db"), "SELECT Monday, KakuninFlg FROM M_SYUUAN_SAVE").ToArray())
    End Sub

    ''' <summary>単元観点の結果：欠席だった記録に出席の得点を合わせると、欠席でなくなり到達率と評価が付く</summary>
    <Fact>
    Public Sub 欠席の記録に出席の得点を合わせると到達率と評価が付く()
        ' This works on an in-memory list with no database.
        Dim list As New ComClass.LIST_JD_TANGEN_KANTEN() With {.KEY = New List(Of ComClass.JD_TANGEN_KANTEN_KEY)}
        ' FindList(1) is called before SetData, as in the class-average test below.
        list.FindList(1)
        ' The same key is set twice, first as absent (Ketsu 1) and then as present (Ketsu 0).
        For Each ketsu As Integer In {1, 0}
            list.SetData(New ComClass.JD_TANGEN_KANTEN With {.JidoId = "T010001", .Gaki = 1, .SubjectCd = 3, .TangenCd = "0301", .KantenCd = 11000, .Ketsu = ketsu,
                                                             .KantenGoukei = 40, .Haiten = 50, .HyokaA = 40, .HyokaB = 25, .KantenGokeiEx = 40, .HaitenEx = 50, .HyokaAEx = 40, .HyokaBEx = 25})
        Next
        ' The second SetData replaces the first, so only one record remains.
        Dim rec As ComClass.JD_TANGEN_KANTEN = Assert.Single(list.FindList(1))
        ' 40 of 50 is 80 percent, and 40 meets HyokaA 40, so the grade is A.
        Assert.Equal({"0", "80", "A"}, {rec.Ketsu.ToString(), rec.KantenRitu.ToString(), rec.KantenHyoka})
    End Sub

    ''' <summary>ミニテスト：親観点で探したあとでも、SetData は観点コードそのままで記録を探して書き換える</summary>
    <Fact>
    Public Sub 親観点で探したあとのミニテストの得点は同じ観点の記録に入る()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            ' No class object is passed; only SetData, FindList and LIST are used.
            Dim mini As New ComClass.LIST_JD_TOKUTEN_MINI(db, Nothing, "T01C01")
            ' Two records are made under child kanten 11001 and 11002, each scoring 5.
            For Each kanten As Integer In {11001, 11002}
                mini.SetData(New ComClass.JD_TOKUTEN_MINI With {.JidoId = "T010001", .Gaki = 1, .MiniKbn = 1, .SubjectCd = 3, .TangenCd = "0301", .KantenCd = kanten, .Tokuten = 5})
            Next
            ' Searching with the parent code 11000 matches both children.
            Assert.Equal(2, mini.FindList(1, 1, 3, "0301", 11000).Count)
            ' SetData finds the record by the exact code 11002 and overwrites its score, instead
            ' of taking the first match under the parent.
            mini.SetData(New ComClass.JD_TOKUTEN_MINI With {.JidoId = "T010001", .Gaki = 1, .MiniKbn = 1, .SubjectCd = 3, .TangenCd = "0301", .KantenCd = 11002, .Tokuten = 9})
            ' There are still two records, and 11001 keeps its 5.
            Assert.Equal({"11001:5", "11002:9"}, mini.LIST.Select(Function(x) x.KantenCd & ":" & x.Tokuten).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>単元観点の合計：同じ観点の設問が二つあると、二つの得点の合計を配点の合計と比べて到達率と評価を出す</summary>
    <Fact>
    Public Sub 同じ観点の設問が二つある単元の到達率と評価は得点の合計で出す()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 3, '0301', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 1)")
            Dim kanten As Integer = ComShare.clsUtil.GetKanten(11, 11)
            ' The test list is built in memory rather than loaded.
            Dim test As New ComClass.LIST_JD_TEST() With {.LIST = New List(Of ComClass.JD_TEST)}
            For Each nyujun As Integer In {1, 2}
                ' Each question has 配点 50, A at 40 and B at 25, and each is scored 45.
                db.ExecuteParams("INSERT INTO M_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenKbn, Nyujun, KantenCd, RyoikiCd, Haiten, HyokaA, HyokaB, HoryuFlg) VALUES ('T01', 2024, 3, 1, 3, '0301', 0, ?, 11, 11, 50, 40, 25, 0)", nyujun)
                test.LIST.Add(New ComClass.JD_TEST With {.JidoId = "T010001", .Gaki = 1, .SubjectCd = 3, .TangenCd = "0301", .Syosetsu = 0, .Nyujun = nyujun, .KantenCd = kanten, .Tokuten = 45, .TokutenEx = 45, .Ketsu = 0})
            Next
            Dim key As New ComClass.JD_TANGEN_KANTEN_KEY With {.JidoId = "T010001", .SubjectCd = 3, .L_JD_TANGEN_KANTEN = New List(Of ComClass.JD_TANGEN_KANTEN)}
            ' The key's list object is the one passed to SetTangenGoukei below, and FindData reads
            ' the result through the key.
            Dim list As New ComClass.LIST_JD_TANGEN_KANTEN() With {.KEY = New List(Of ComClass.JD_TANGEN_KANTEN_KEY) From {key}, .P_JD_TEST = test,
                                                                   .P_TC_TANGEN = New ComTeacher.LIST_TC_TANGEN(db, "T01", 3), .P_TC_KANTEN = New ComTeacher.LIST_TC_KANTEN(db, "T01", 3)}
            ' This sums the unit's scores per kanten for T010001 in term 1, subject 3, unit 0301,
            ' into the key's list.
            list.SetTangenGoukei(1, New ComClass.JD_BASE With {.TeacherId = "T01", .Nen = 3, .ClassId = "T01C01", .JidoId = "T010001"}, 3, "0301", key.L_JD_TANGEN_KANTEN)
            ' 100 点中 90 点で 90％、A の境 80 以上なので A
            Dim rec As ComClass.JD_TANGEN_KANTEN = list.FindData(1, "T010001", 3, "0301", kanten)
            Assert.Equal({"90", "A"}, {rec.KantenRitu.ToString(), rec.KantenHyoka})
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>座席の単元の一覧：道徳は道徳の教材、図工は図工の単元を並べる</summary>
    <Fact>
    Public Sub 座席の単元の一覧は道徳に教材を図工に単元を並べる()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
            ' A moral-education material, K01 あいさつ, is added for grade 3, term 1.
            db.ExecuteParams("INSERT INTO M_DOTOKU_TANGEN (TeacherId, Nendo, Nen, Gaki, SortNo, KyozaiCd, KyozaiNm, JisakuFlg, HoryuFlg) VALUES ('T01', 2024, 3, 1, 1, 'K01', 'あいさつ', 0, 0)")
            ' Unit 0701, 絵の具, is added under subject 7.
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 7, '0701', '絵の具', 0, 0, 0, 100, 0, 0, 0, 1)")
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            Dim cl As New ComClass.CL With {.SY = sy, .TC = tc, .TCN = New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, sy, tc, "T01", 3, False, False),
                                            .L_JD_TEST = New ComClass.LIST_JD_TEST() With {.LIST = New List(Of ComClass.JD_TEST)}}
            Dim names As New List(Of String)
            ' Subject 11 lists materials and subject 7 lists units. Both come back as a DataTable
            ' with the names in the TangenNm column.
            For Each subject As Integer In {11, 7}
                Dim cmb As New ComControl.ComClassicComboBox
                cl.SetZasekiTangenCombo(cmb, subject)
                names.AddRange(CType(cmb.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("TangenNm").ToString()))
            Next
            ' There is exactly one entry per subject, in the order asked.
            Assert.Equal({"あいさつ", "絵の具"}, names.ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>チャートの観点の学級平均（全学期）：学期ごとの得点と配点を足して到達率を出す</summary>
    <Fact>
    Public Sub 全学期の観点の学級平均は学期の得点と配点から出す()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
            db.ExecuteParams("INSERT INTO M_TANGEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, TangenCd, TangenNm, TangenKbn, Status, Gengo, Omomiritsu, HoryuFlg, JisakuFlg, TaidoFlg, Sort) VALUES ('T01', 2024, 3, 1, 3, '0301', 'かけ算', 0, 0, 0, 100, 0, 0, 0, 1)")
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            Dim tcn As New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, sy, tc, "T01", 3, False, False)
            Dim cl As New ComClass.CL With {.SY = sy, .TC = tc, .TCN = tcn}
            Dim kanten As Integer = ComShare.clsUtil.GetKanten(11, 11)
            ' The settings lists come from the TCN, so the average uses the same settings the
            ' teacher object loaded.
            Dim list As New ComClass.LIST_JD_TANGEN_KANTEN() With {.KEY = New List(Of ComClass.JD_TANGEN_KANTEN_KEY), .P_TC_SAIYO = tcn.L_TC_SAIYO, .P_TC_SAIYOKANTEN = tcn.L_TC_SAIYOKANTEN,
                                                                   .P_TC_SAIYO_MINI = tcn.L_TC_SAIYO_MINI, .P_TC_TANGEN = tcn.L_TC_TANGEN}
            ' FindList(1) is called before the record is set, as in the single-record test above.
            list.FindList(1)
            ' There is one record, for term 1 only.
            list.SetData(New ComClass.JD_TANGEN_KANTEN With {.TeacherId = "T01", .Nen = 3, .JidoId = "T010001", .Gaki = 1, .SubjectCd = 3, .TangenCd = "0301", .KantenCd = kanten, .Ketsu = 0,
                                                             .KantenGoukei = 40, .Haiten = 50, .HyokaA = 40, .HyokaB = 25, .KantenGokeiEx = 40, .HaitenEx = 50, .HyokaAEx = 40, .HyokaBEx = 25})
            ' 1学期だけに 50 点中 40 点
            Assert.Equal(80, list.KantenClassAverage(cl, 3, kanten).TotatuRitu)
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>ミニテスト：得点が入っていない（-1）行は、読み込んでも評価を付けない</summary>
    <Fact>
    Public Sub 得点が入っていないミニテストの行は読み込んでも評価がない()
        Dim db As clsDB = NewDB(_Dir, "data.db", "main.sql")
        Try
            db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES ('T01', 2024, '山田', 0, 0)")
            db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (2024, 3, '1', 0, 'T01C01', 'T01', 1)")
            AddPupil(db, "T010001", 1, "小野 さくら")
            ' One mini test is set for unit 0301, with question 1 on kanten 11, ryoiki 1, 配点 10.
            db.ExecuteParams("INSERT INTO M_TANGEN_MINI (TeacherId, Nendo, Nen, Gaki, SubjectCd, MiniKbn, TangenCd, Gengo, OmomiRitu) VALUES ('T01', 2024, 3, 1, 3, 1, '0301', 0, 100)")
            db.ExecuteParams("INSERT INTO M_KANTEN_MINI (TeacherId, Nendo, Nen, Gaki, SubjectCd, MiniKbn, TangenCd, Nyujun, KantenCd, RyoikiCd, Haiten) VALUES ('T01', 2024, 3, 1, 3, 1, '0301', 1, 11, 1, 10)")
            ' Grading thresholds exist (A 80, B 50), so the row is read with thresholds in place.
            db.ExecuteParams("INSERT INTO M_SAIYO_MINI (TeacherId, Nendo, Nen, Gaki, SubjectCd, MiniKbn, OmomiRitu, HaneiFlg, PerA, PerB) VALUES ('T01', 2024, 3, 1, 3, 1, 100, 1, 80, 50)")
            ' The score is -1, the not-entered value.
            db.ExecuteParams("INSERT INTO D_TOKUTEN_MINI (JidoId, Nendo, SubjectCd, MiniKbn, TangenCd, KantenCd, RyoikiCd, Tokuten, Ketsu) VALUES ('T010001', 2024, 3, 1, '0301', 11, 1, -1, 0)")
            Dim sy As New TaldeLix.SY(db)
            Dim tc As New ComTeacher.TC(db, sy, "T01")
            Dim cl As New ComClass.CL With {.SY = sy, .TC = tc, .TCN = New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, sy, tc, "T01", 3, False, False)}
            Dim mini As New ComClass.LIST_JD_TOKUTEN_MINI(db, cl, "T01C01")
            ' Tokuten stays -1 and Hyoka is empty, joined here with colons.
            Assert.Equal({"T010001:-1:"}, mini.LIST.Select(Function(x) x.JidoId & ":" & x.Tokuten & ":" & x.Hyoka).ToArray())
        Finally
            db.DisConnect(True)
        End Try
    End Sub

End Class
