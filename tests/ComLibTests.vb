Imports System.IO
Imports ComLib
Imports ComLib.DB
Imports Xunit

''' <summary>
''' ComLib（clsDB・StringBuilderEx・SqlSupporter）を一時フォルダの SQLite ファイルで確かめる
''' </summary>
Public Class ComLibTests
    Implements IDisposable

    ''' <summary>
    ''' A unique folder per test instance. It is removed with all its databases in Dispose.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "ComLibTests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>D_JIDO（一部の列）を持つ新しいデータベース</summary>
    Private Function NewDB(ByVal prmName As String) As clsDB
        Dim file As String = Path.Combine(_Dir, prmName)
        Assert.True(clsDB.CreateDataBase(file))
        Dim db As New clsDB
        db.Connect(file, False)
        ' The composite key (JidoId, Nendo) is what GetPrimaryKey is checked against below.
        db.Execute("CREATE TABLE D_JIDO (JidoId TEXT, Nendo INTEGER, Name TEXT, PRIMARY KEY (JidoId, Nendo))", False)
        ' One seed row, which the tests delete, copy or match.
        db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, Name) VALUES (?, ?, ?)", "T0000000000000010101", 2024, "小野 さくら")
        Return db
    End Function

    <Fact>
    Public Sub RolledBackDeleteLeavesTheRow()
        Dim db As clsDB = NewDB("a.db")
        Try
            ' Inside the transaction the delete is visible. RollBack must bring the seed row back.
            db.BeginTransaction()
            db.Execute("DELETE FROM D_JIDO", False)
            Assert.Equal(0, db.Fill("SELECT * FROM D_JIDO").Rows.Count)
            db.RollBack()
            Using dt As DataTable = db.Fill("SELECT JidoId, Name FROM D_JIDO WHERE Nendo = 2024")
                Assert.Equal(1, dt.Rows.Count)
                Assert.Equal("小野 さくら", dt.Rows(0)("Name").ToString())
            End Using
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub TableColumnAndKeyAreFound()
        Dim db As clsDB = NewDB("b.db")
        Try
            Assert.True(db.IsExist("D_JIDO"))
            Assert.False(db.IsExist("D_JIDO_INFO"))
            Assert.True(db.IsExistColumn("D_JIDO", "Name"))
            Assert.False(db.IsExistColumn("D_JIDO", "OptionFlg"))
            ' Key columns are returned in their declared order.
            Assert.Equal(New List(Of String) From {"JidoId", "Nendo"}, db.GetPrimaryKey("D_JIDO"))
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub CheckDBTellsMissingForeignAndGoodFiles()
        Dim db As New clsDB
        ' Three outcomes are checked: a missing file, a plain text file, and a real database.
        Assert.Equal(clsDB.チェック結果.存在しない, db.CheckDB(Path.Combine(_Dir, "none.db")))
        Dim text As String = Path.Combine(_Dir, "text.db")
        File.WriteAllText(text, "this is not a database file")
        Assert.Equal(clsDB.チェック結果.ファイル形式で無い, db.CheckDB(text))
        ' NewDB leaves the database connected, so it is disconnected before CheckDB opens the
        ' file.
        NewDB("c.db").DisConnect(True)
        Assert.Equal(clsDB.チェック結果.正常, db.CheckDB(Path.Combine(_Dir, "c.db")))
    End Sub

    <Fact>
    Public Sub StringBuilderExQuotesValuesForSql()
        Dim db As clsDB = NewDB("d.db")
        Try
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, Name) VALUES (?, ?, ?)", "T0000000000000010102", 2024, "O'Neil")
            Dim sql As New StringBuilderEx
            ' The {V0} value is inserted as is, without quotes, which suits a table name.
            sql.AppendLine("SELECT JidoId FROM {V0}", "D_JIDO")
            ' {0} with a string is quoted and its apostrophe doubled, giving 'O''Neil'.
            sql.AppendLine("WHERE Name = {0}", "O'Neil")
            ' Numbers are inserted without quotes.
            sql.AppendLine("AND Nendo = {0}", 2024)
            ' 呼び出し元で囲んだものと、既にリテラルにしたものは二重に囲まない
            sql.AppendLine("AND Name = '{0}'", "O''Neil")
            ' All four conditions must hold for the row inserted above, so exactly one row is
            ' returned.
            sql.AppendLine("AND JidoId = {0}", "'T0000000000000010102'")
            Assert.Contains("Name = 'O''Neil'", sql.ToString())
            Using dt As DataTable = db.Fill(sql.ToString())
                Assert.Equal(1, dt.Rows.Count)
            End Using
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' Property names match D_JIDO columns, except ModFlg, for which the table has no column.
    ''' </summary>
    Public Class JidoRow
        Public Property JidoId As String = String.Empty
        Public Property Nendo As Integer = -1
        Public Property Name As String = String.Empty
        Public Property ModFlg As Integer = 0
    End Class

    <Fact>
    Public Sub RowWrittenBySqlSupporterIsReadBack()
        Dim db As clsDB = NewDB("e.db")
        Try
            Dim sql As New SqlSupporter
            ' ModFlg is named after the object. The generated INSERT runs against D_JIDO, which
            ' has no such column, so it can only succeed if that property is left out.
            sql.AddEx(New JidoRow With {.JidoId = "T0000000000000010103", .Nendo = 2024, .Name = "山田 太郎"}, "ModFlg")
            db.Execute(sql.InsertSql("D_JIDO"), False)
            Using dt As DataTable = db.Fill("SELECT * FROM D_JIDO WHERE JidoId = 'T0000000000000010103'")
                ' CreateObject fills a new JidoRow from the row's columns by name.
                Dim row As JidoRow = CType(SqlSupporter.CreateObject(GetType(JidoRow), dt, dt.Rows(0)), JidoRow)
                Assert.Equal(2024, row.Nendo)
                Assert.Equal("山田 太郎", row.Name)
            End Using
        Finally
            db.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub CopyTableMakesTheTableInANewFile()
        Dim src As clsDB = NewDB("f.db")
        Dim dst As New clsDB
        Try
            ' A second row whose ID starts with U is added, so the 'T%' filter must leave it
            ' behind.
            src.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, Name) VALUES (?, ?, ?)", "U0000000000000010101", 2024, "他の先生の児童")
            Dim backup As String = Path.Combine(_Dir, "backup.db")
            clsDB.CreateDataBase(backup)
            dst.Connect(backup, False)
            dst.BeginTransaction()
            ' The table is copied into the other file inside dst's transaction. Only rows matching
            ' the condition are copied.
            src.CopyTable(dst, "D_JIDO", "JidoId LIKE 'T%'", True)
            dst.Commit()
            Using dt As DataTable = dst.Fill("SELECT Name FROM D_JIDO")
                Assert.Equal(1, dt.Rows.Count)
                Assert.Equal("小野 さくら", dt.Rows(0)("Name").ToString())
            End Using
            ' The copied table keeps the source's composite primary key.
            Assert.Equal(New List(Of String) From {"JidoId", "Nendo"}, dst.GetPrimaryKey("D_JIDO"))
        Finally
            src.DisConnect(True)
            dst.DisConnect(True)
        End Try
    End Sub

    <Fact>
    Public Sub ShippedMainDatabaseHasAuthenticationRowAndSubjects()
        Dim file As String = Path.Combine(_Dir, "2024data.db")
        clsDB.CreateDataBase(file)
        Dim db As New clsDB
        db.Connect(file, False)
        Try
            ' The shipped main.sql is run against an empty file.
            db.Execute(DataSql("main.sql"), False)
            Using dt As DataTable = db.Fill("SELECT * FROM S_AUTHENTICATION")
                Assert.Equal(1, dt.Rows.Count)
            End Using
            Using dt As DataTable = db.Fill("SELECT SubjectCd, SubjectNm FROM S_SUBJECT ORDER BY SubjectCd")
                Dim names As List(Of String) = dt.Rows.Cast(Of DataRow)().Select(Function(r) r("SubjectNm").ToString()).ToList()
                Assert.Equal({"国語", "社会", "算数", "理科"}, names.Take(4))
                ' SQLite integers come back as Long, hence 3L for 算数.
                Assert.Equal(3L, dt.Rows(2)("SubjectCd"))
            End Using
            ' F_Login の 2024 年度対応は、この主キーがあれば表を作り直さない
            Assert.Contains("SubjectSeqNo", db.GetPrimaryKey("D_KYOUKASHO_TANGEN"))
            ' M_SYUUAN_SAVE must already carry the OptionFlg column.
            Assert.True(db.IsExistColumn("M_SYUUAN_SAVE", "OptionFlg"))
        Finally
            db.DisConnect(True)
        End Try
    End Sub

End Class
