Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

''' <summary>
''' ComDialog の画面を、出荷する SQL から作った年度データベースの先生・学級で開いて確かめる:
''' 評価基準の設定（ComSetteiritsu）は観点ごとの到達率 A・B と人数を表に出し、A が B より小さいと
''' メッセージを出して保存せず、打ち直した A を保存する。テンキー（ComTenkey）は押した点を親の表に入れる。
''' </summary>
Public Class ComDialogTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under a fresh GUID. xUnit creates a new instance per test,
    ''' so tests never share a database file.
    ''' </summary>
    Private ReadOnly _Dir As String = Path.Combine(Path.GetTempPath(), "ComDialogTests_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _DBFile As String = Path.Combine(_Dir, "2024data.db")

    ''' <summary>
    ''' The constructor sets the shared year, teacher, class, grade and subject, and points
    ''' P_CURRENTDB at the file. That file does not exist until ログイン creates it.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_Dir)
        ComShare.GL.clsGlobal.G_Nendo = 2024
        ComShare.GL.clsGlobal.G_TeacherId = "T01"
        ComShare.GL.clsGlobal.G_ClassId = "T01C01"
        ComShare.GL.clsGlobal.G_Nen = 3
        ComShare.GL.clsGlobal.G_SubjectCd = 3
        ComShare.GL.Path.P_CURRENTDB = _DBFile
    End Sub

    ''' <summary>
    ''' The shared connection is closed before the folder is deleted, so the database file is no
    ''' longer held open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If ComDB.DBGlobal.G_DB IsNot Nothing Then ComDB.DBGlobal.G_DB.DisConnect(True)
        Directory.Delete(_Dir, True)
    End Sub

    ''' <summary>
    ''' 3年1組の担任 T01（三学期制）と児童 2 人、算数の観点別の到達率（各学期・学年とも 知技 A80・B60、思判表 A70・B50）の
    ''' データベースを作り、ログインと同じく G_DB・G_SY・G_TC を置く。
    ''' </summary>
    Private Sub ログイン()
        ' CreateDataBase returns True when the empty database file has been made.
        Assert.True(clsDB.CreateDataBase(_DBFile))
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        ' The schema and fixed rows come from the shipped main.sql.
        db.Execute(DataSql("main.sql"), False)
        db.ExecuteParams("INSERT INTO M_SENSEI (TeacherId, Nendo, TeacherNm, TeacherKbn, Gakisei) VALUES (?, ?, ?, ?, ?)", "T01", 2024, "山田", 0, 0)
        db.ExecuteParams("INSERT INTO M_CLASS (Nendo, Nen, Kumi, ClassKbn, ClassId, TeacherId, ClassNo) VALUES (?, ?, ?, ?, ?, ?, ?)", 2024, 3, "1", 0, "T01C01", "T01", 1)
        ' Each entry holds JidoId, roster number and name. The roster number is used both as
        ' MeiboNo and as SyusekiNo.
        For Each p As Object() In {New Object() {"T010001", 1, "小野 さくら"}, New Object() {"T010002", 2, "佐藤 はると"}}
            db.ExecuteParams("INSERT INTO D_JIDO (JidoId, Nendo, ClassId, Name, FName, Sex) VALUES (?, ?, ?, ?, ?, ?)", p(0), 2024, "T01C01", p(2), "", "1")
            db.ExecuteParams("INSERT INTO D_JIDO_CLASS (ClassId, ClassIdJido, JidoId, MeiboNo, SyusekiNo) VALUES (?, ?, ?, ?, ?)", "T01C01", "T01C01", p(0), p(1), p(1))
        Next
        ' Parameters are Gaki, KantenCd, RitsuA and RitsuB. The subject is fixed at 3 and TestKbn
        ' at 1.
        Dim sql As String = "INSERT INTO M_SAIYO_KANTEN (TeacherId, Nendo, Nen, Gaki, SubjectCd, KantenCd, TestKbn, RitsuA, RitsuB, TestOmomi, HojoOmomi) VALUES ('T01', 2024, 3, ?, 3, ?, 1, ?, ?, 1, 0.5)"
        ' Each gaki writes two rows: kanten 11 with A80/B60 and kanten 12 with A70/B50.
        For Each gaki As Integer In {1, 2, 3, 9}
            db.ExecuteParams(sql, gaki, 11, 80, 60)
            db.ExecuteParams(sql, gaki, 12, 70, 50)
        Next
        ' The setup connection is closed so that 先生のデータを読む can open the file itself.
        db.DisConnect(True)

        先生のデータを読む(_DBFile, "T01")
        ComShare.GL.clsGlobal.G_Waiting = New Form
    End Sub

    <Fact>
    Public Sub 評価基準の設定はAがBより小さいと保存せず直したAを保存する()
        ログイン()
        ' 呼び出し元の画面（成績診断シートの「評価基準」）と同じく、先生と学級のデータを渡して開く
        Dim tcn As ComTeacher.TCN = Nothing
        ' 学級 also fills tcn through its ByRef parameter. Both objects are then handed to the
        ' dialog the way the caller does.
        Dim cl As ComClass.CL = 学級(tcn)

        ' The watcher lives alongside the form, so every message box shown while the dialog runs
        ' is recorded and closed.
        Using frm As New ComDialog.ComSetteiritsu(), msg As New メッセージの見張り()
            frm.IsSubDialog = True
            frm.C_TCN = tcn
            frm.C_CL = cl
            frm.KidoMode = ComDialog.ComSetteiritsu.起動モード.児童評価観点
            frm.Show()
            Application.DoEvents()
            ' Find searches nested controls, and the first match is the score grid.
            Dim spr As ComSpread.ComSpread = CType(frm.Controls.Find("sprTest", True)(0), ComSpread.ComSpread)
            Dim sheet As FarPoint.Win.Spread.SheetView = spr.ActiveSheet

            ' 観点ごとに A・B（C は B の下）、学期の列に見出しと到達率、その右に A・B・C の人数
            Assert.Equal("知識・技能", sheet.Cells(2, 0).Text)
            ' Row 2 holds 知技 A, row 3 its B, and row 4 its C, which repeats B. Row 5 starts 思判表.
            Assert.Equal("思考・判断・表現", sheet.Cells(5, 0).Text)
            Assert.Equal({"1学期", "2学期", "3学期", "年　間"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 4).Text, sheet.Cells(0, 6).Text, sheet.Cells(0, 8).Text})
            Assert.Equal({"80", "60", "60"}, {sheet.Cells(2, 2).Text, sheet.Cells(3, 2).Text, sheet.Cells(4, 2).Text})
            Assert.Equal("70", sheet.Cells(5, 2).Text)
            ' Column 3, beside the rate, shows a pupil count of 0, since no scores exist.
            Assert.Equal("0", sheet.Cells(2, 3).Text)
            ' Opening the dialog must not show any message.
            Assert.Empty(msg.Texts)

            ' 知技の 1学期 A を 50 にすると B（60）より小さく、閉じようとしてもメッセージが出て保存されない
            打つ(spr, 2, 2, "50")
            押す(frm, "btnClose")
            ' Exactly one message is shown, the one about A being smaller than B.
            Assert.Equal({"評価基準ＡはＢより大きい数値を入力してください。"}, msg.Texts.ToArray())
            ' The form stays open and the stored A keeps its original 80.
            Assert.True(frm.Visible)
            Assert.Equal(80, 保存したA(11))

            ' 85 に直すと保存して閉じる
            打つ(spr, 2, 2, "85")
            押す(frm, "btnClose")
            ' A valid A closes the form with OK. Kanten 11 is saved as 85, while kanten 12 keeps
            ' 70.
            Assert.False(frm.Visible)
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.Equal(85, 保存したA(11))
            Assert.Equal(70, 保存したA(12))
        End Using
    End Sub

    ''' <summary>画面が使う先生（単元・評価基準）と学級（児童・単元観点の成績）のデータ</summary>
    Private Function 学級(ByRef tcn As ComTeacher.TCN) As ComClass.CL
        ' This reuses the shared G_DB object and connects only while building the two objects.
        ' Finally disconnects even if a constructor throws.
        Dim db As clsDB = ComDB.DBGlobal.G_DB
        db.Connect(_DBFile, False)
        Try
            tcn = New ComTeacher.TCN(ComShare.CS.clsCst.メニューNO.判定_単元別, db, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, "T01", 3, False, True)
            Return New ComClass.CL(db, ComDB.DBGlobal.G_SY, ComDB.DBGlobal.G_TC, tcn, "T01", "T01C01", ComShare.CS.clsCst.メニューNO.判定_単元別)
        Finally
            db.DisConnect(True)
        End Try
    End Function

    <Fact>
    Public Sub テンキーの点のボタンは親の表の今のセルに点を入れて次の児童へ進み最大ボタンは配点を入れる()
        ログイン()
        Dim tcn As ComTeacher.TCN = Nothing
        Dim cl As ComClass.CL = 学級(tcn)

        ' 得点入力の画面と同じく、児童（行の Tag）と観点の列（配点 50）の表を親にして開く
        Using parent As New Form(), msg As New メッセージの見張り()
            ' A bare grid stands in for the score-entry screen that the ten-key pad writes into.
            Dim spread As New ComSpread.ComSpread()
            spread.Dock = DockStyle.Fill
            parent.Controls.Add(spread)
            spread.ActiveSheet.RowCount = 2
            spread.ActiveSheet.ColumnCount = 3
            ' Rows 0–1 and columns 1–2 become score cells with an allotment of 50, which is the
            ' value the max button is expected to enter.
            spread.CustomCellSetTokuten(0, 1, 1, 2, "ＭＳ ゴシック", 11.0!, Drawing.FontStyle.Regular, False, True, 50)
            ' Each row's first cell carries a pupil from the class list, in roster order.
            ' JidoIdCol = 0 points the pad at these tags.
            spread.ActiveSheet.Cells(0, 0).Tag = cl.L_JD_BASE.LIST(0)
            spread.ActiveSheet.Cells(1, 0).Tag = cl.L_JD_BASE.LIST(1)
            parent.Show()
            ' Entry starts at the first pupil's first kanten column.
            spread.ActiveSheet.SetActiveCell(0, 1)

            Using tk As New ComDialog.ComTenkey()
                tk.P_CL = cl
                tk.OyaFpSpread1 = spread
                tk.JidoIdCol = 0
                tk.AllMaxFlg = True
                ' KantenInfo must hold six slots before it is indexed. Slots 2–5 stay Nothing.
                For i As Integer = 0 To 5
                    tk.KantenInfo.Add(Nothing)
                Next
                ' Col ties each kanten label to its grid column.
                tk.KantenInfo(0) = New ComDialog.TenkeyKanten With {.KantenNm = "知技", .Col = 1}
                tk.KantenInfo(1) = New ComDialog.TenkeyKanten With {.KantenNm = "思判表", .Col = 2}
                tk.Show(parent)
                Application.DoEvents()
                Assert.Equal("知技", tk.Controls.Find("lblKantenNm1", True)(0).Text)
                Assert.Equal("思判表", tk.Controls.Find("lblKantenNm2", True)(0).Text)
                ' The roster number shown is that of the pupil in the active row.
                Assert.Equal("1", tk.Controls.Find("lblMeiboNo", True)(0).Text)

                CType(tk.Controls.Find("btn40", True)(0), Button).PerformClick()
                Application.DoEvents()
                ' The 40 button writes into the active cell, moves to the next row, and the label
                ' follows to roster 2.
                Assert.Equal("40", spread.ActiveSheet.Cells(0, 1).Text)
                Assert.Equal(1, spread.ActiveSheet.ActiveRowIndex)
                Assert.Equal("2", tk.Controls.Find("lblMeiboNo", True)(0).Text)

                CType(tk.Controls.Find("btnMax", True)(0), Button).PerformClick()
                Application.DoEvents()
                ' The max button writes the allotment 50 for the second pupil. The first pupil's
                ' other column stays empty.
                Assert.Equal("50", spread.ActiveSheet.Cells(1, 1).Text)
                Assert.Equal(String.Empty, spread.ActiveSheet.Cells(0, 2).Text)
                Assert.Empty(msg.Texts)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' In the auxiliary-book mode with Enter moving right, the cursor advances across columns
    ''' instead of down rows.
    ''' </summary>
    <Fact>
    Public Sub 補助簿のテンキーはEnterの方向が右なら点を入れて右のセルへ進む()
        ログイン()
        Dim tcn As ComTeacher.TCN = Nothing
        Dim cl As ComClass.CL = 学級(tcn)
        Using parent As New Form()
            Dim spread As New ComSpread.ComSpread()
            parent.Controls.Add(spread)
            spread.ActiveSheet.RowCount = 2
            spread.ActiveSheet.ColumnCount = 4
            ' Score cells here span columns 1–3, so moving right from column 1 stays inside them.
            spread.CustomCellSetTokuten(0, 1, 1, 3, "ＭＳ ゴシック", 11.0!, Drawing.FontStyle.Regular, False, True, 50)
            spread.ActiveSheet.Cells(0, 0).Tag = cl.L_JD_BASE.LIST(0)
            spread.ActiveSheet.Cells(1, 0).Tag = cl.L_JD_BASE.LIST(1)
            spread.EnterKeyAction = ComSpread.ComSpread.移動方向.右
            parent.Show()
            spread.ActiveSheet.SetActiveCell(0, 1)
            Using tk As New ComDialog.ComTenkey()
                tk.P_CL = cl
                tk.OyaFpSpread1 = spread
                tk.JidoIdCol = 0
                tk.Hojobo = True
                ' Six empty KantenInfo slots are needed even though no kanten are named.
                For i As Integer = 0 To 5
                    tk.KantenInfo.Add(Nothing)
                Next
                tk.Show(parent)
                Application.DoEvents()
                CType(tk.Controls.Find("btn40", True)(0), Button).PerformClick()
                Application.DoEvents()
                Assert.Equal("40", spread.ActiveSheet.Cells(0, 1).Text)
                ' After entry the active cell is expected to be row 0, column 2: the same pupil,
                ' next column.
                Assert.Equal({0, 2}, {spread.ActiveSheet.ActiveRowIndex, spread.ActiveSheet.ActiveColumnIndex})
            End Using
        End Using
    End Sub

    ''' <summary>データベースの算数・1学期・テストの観点の到達率 A</summary>
    Private Function 保存したA(ByVal prmKantenCd As Integer) As Integer
        ' A separate connection reads what has actually been written to the file.
        Dim db As New clsDB
        db.Connect(_DBFile, False)
        Try
            Return CInt(db.FillParams("SELECT RitsuA FROM M_SAIYO_KANTEN WHERE TeacherId = 'T01' AND Gaki = 1 AND SubjectCd = 3 AND TestKbn = 1 AND KantenCd = ?", prmKantenCd).Rows(0)(0))
        Finally
            db.DisConnect(True)
        End Try
    End Function

    ''' <summary>セルを選んで数字を打ち直し、Enter で確定する（キーはグリッド、編集中は編集コントロールへ）</summary>
    Private Shared Sub 打つ(ByVal spr As ComSpread.ComSpread, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        spr.Focus()
        spr.ActiveSheet.SetActiveCell(row, col)
        Application.DoEvents()
        ' 入力中のセル（EditModePermanent）の文字を選んでから打つ
        If TypeOf spr.EditingControl Is TextBoxBase Then CType(spr.EditingControl, TextBoxBase).SelectAll()
        ' Each digit maps to its key by offset. For example, '5' gives Keys.D0 + 53 − 48 =
        ' Keys.D5. Only digit characters map correctly.
        For Each ch As Char In text
            キー(spr, CType(Keys.D0 + AscW(ch) - AscW("0"c), Keys), ch)
        Next
        キー(spr, Keys.Enter)
    End Sub

    ''' <summary>画面のボタンを左クリックする（画像ボタンは MouseClick で Click を起こす）</summary>
    Private Shared Sub 押す(ByVal frm As Form, ByVal name As String)
        ' The first control with the name, searched through nested containers.
        Dim btn As Control = frm.Controls.Find(name, True)(0)
        ' クリックでフォーカスがボタンへ移る（Mono は空の UserControl の Focus では ActiveControl を移さない）
        frm.ActiveControl = btn
        ' OnMouseClick is protected on Control, so it is invoked by reflection with a left click
        ' at (1, 1).
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' 画面が出すメッセージボックス（clsMsg と、画面の例外の「システムエラー」）の文言を控えて閉じる。
    ''' 閉じた問い合わせは「いいえ」にはならない。
    ''' </summary>
    Private Class メッセージの見張り
        Implements IDisposable
        ''' <summary>
        ''' The message text of each box, in the order the boxes were seen.
        ''' </summary>
        Public ReadOnly Texts As New List(Of String)
        ''' <summary>
        ''' The timer ticks every 100 ms on the UI thread. Modal message boxes pump messages, so it
        ''' still fires while one is open.
        ''' </summary>
        Private WithEvents _Timer As New Timer With {.Interval = 100, .Enabled = True}
        Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
            ' The form list is copied first because closing a form changes Application.OpenForms
            ' during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                ' Message boxes are recognised by the type name MessageBoxForm, and their text is
                ' read from its private msgbox_text field.
                If f.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.Close()
                End If
            Next
        End Sub
        ''' <summary>
        ''' Stopping the timer ends the polling when the test finishes.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            _Timer.Dispose()
        End Sub
    End Class

End Class
