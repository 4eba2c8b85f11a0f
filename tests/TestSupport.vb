Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ComLib.DB
Imports Xunit

<Assembly: TestFramework("Tests.TestRun", "Tests")>

''' <summary>
''' テストの実行の準備：ファイルの選択画面が最初に開くデスクトップ（無いと Mono のダイアログが警告を出して止まる）を、
''' 機械のホームフォルダではなく一時フォルダにする
''' </summary>
Public Class TestRun
    Inherits Xunit.Sdk.XunitTestFramework

    ''' <summary>
    ''' The assembly-level TestFramework attribute makes xUnit create this class, so it runs before
    ''' any test. The folder is created first, then XDG_DESKTOP_DIR points at it.
    ''' </summary>
    Public Sub New(ByVal prmSink As Xunit.Abstractions.IMessageSink)
        MyBase.New(prmSink)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "TestsDesktop")
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", dir)
    End Sub

End Class

''' <summary>テストで共通に使う手順（データベース・画面の操作・ログ）</summary>
Friend Module TestSupport

    ''' <summary>出荷する SQL（028_PRJLOGON/src/Data/＜名前＞）</summary>
    Friend Function DataSql(ByVal prmName As String) As String
        ' Starts at the folder of the test binaries and walks up one parent at a time. Once the
        ' root is passed, Parent becomes Nothing, the loop ends, and a FileNotFoundException
        ' carrying the name is thrown.
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim file As String = Path.Combine(dir.FullName, "028_PRJLOGON", "src", "Data", prmName)
            If IO.File.Exists(file) Then Return IO.File.ReadAllText(file)
            dir = dir.Parent
        End While
        Throw New FileNotFoundException(prmName)
    End Function

    ''' <summary>SQL から作った新しいデータベース（prmDir の中。接続したまま返す）</summary>
    Friend Function NewDB(ByVal prmDir As String, ByVal prmFile As String, ByVal prmSql As String) As clsDB
        ' The database is returned still connected, so the caller must call DisConnect.
        Dim file As String = Path.Combine(prmDir, prmFile)
        Assert.True(clsDB.CreateDataBase(file))
        Dim db As New clsDB
        db.Connect(file, False)
        db.Execute(DataSql(prmSql), False)
        Return db
    End Function

    ''' <summary>データベースの値（SQL の結果を | でつないだ行）</summary>
    Friend Function Rows(ByVal prmFile As String, ByVal prmSql As String, ByVal ParamArray prmValues As Object()) As List(Of String)
        ' Each call opens its own connection and closes it in Finally. Each row's columns are
        ' joined with "|", so the values T01 and 山田 花子 become "T01|山田 花子", and a DBNull becomes an
        ' empty string between the bars.
        Dim db As New clsDB
        db.Connect(prmFile, False)
        Try
            Using dt As DataTable = db.FillParams(prmSql, prmValues)
                Return dt.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString()))).ToList()
            End Using
        Finally
            db.DisConnect(True)
        End Try
    End Function

    ''' <summary>データベースに SQL を行う（値は ? に入れる）</summary>
    Friend Sub Execute(ByVal prmFile As String, ByVal prmSql As String, ByVal ParamArray prmValues As Object())
        ' Opens a separate connection for one parameterised statement; the values are bound to the
        ' ? marks in order.
        Dim db As New clsDB
        db.Connect(prmFile, False)
        db.ExecuteParams(prmSql, prmValues)
        db.DisConnect(True)
    End Sub

    ''' <summary>ログインと同じく、データベース prmFile を G_DB にして、システムと先生 prmTeacherId のデータを読む</summary>
    Friend Sub 先生のデータを読む(ByVal prmFile As String, ByVal prmTeacherId As String)
        ' Replaces the three login globals in order, because TC needs both the connection and SY.
        ' The connection is closed after loading, so G_DB stays set but disconnected.
        ComDB.DBGlobal.G_DB = New clsDB
        ComDB.DBGlobal.G_DB.Connect(prmFile, False)
        ComDB.DBGlobal.G_SY = New TaldeLix.SY(ComDB.DBGlobal.G_DB)
        ComDB.DBGlobal.G_TC = New ComTeacher.TC(ComDB.DBGlobal.G_DB, ComDB.DBGlobal.G_SY, prmTeacherId)
        ComDB.DBGlobal.G_DB.DisConnect(True)
    End Sub

    ''' <summary>検印欄を 1 つ（見出し prmTitle）にする（検印の設定の画面で決めたのと同じく、通知表の検印の設定に入れる）</summary>
    Friend Sub 検印(ByVal prmTitle As String)
        ' Needs 先生のデータを読む to have filled G_TC first. S01 "1" sets one stamp box and S02 holds its
        ' heading, and SetData puts the changed record back into G_TC's list.
        Dim kenin As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
        kenin.S01 = "1"
        kenin.S02 = prmTitle
        ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(kenin)
    End Sub

    ''' <summary>ブックのシートに置かれたテキストボックスの文字</summary>
    Friend Function ShapeTexts(ByVal prmFile As String) As List(Of String)
        ' Opens the book read-only and looks only at sheets that have a drawings part. Every
        ' DrawingML text run is collected, so a box whose text is split into runs yields several
        ' entries.
        Using doc As DocumentFormat.OpenXml.Packaging.SpreadsheetDocument = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(prmFile, False)
            Return doc.WorkbookPart.WorksheetParts.Where(Function(w) w.DrawingsPart IsNot Nothing) _
                      .SelectMany(Function(w) w.DrawingsPart.WorksheetDrawing.Descendants(Of DocumentFormat.OpenXml.Drawing.Text)()) _
                      .Select(Function(t) t.Text).ToList()
        End Using
    End Function

    ''' <summary>画面のエラーのログ（無ければ空）</summary>
    Friend Function ErrorLog() As String
        ' A missing log file gives an empty string, so tests can compare against it directly.
        Dim file As String = ComShare.GL.Path.P_LogPass
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), String.Empty)
    End Function

    ''' <summary>名前でコントロールを探す（子の中も）</summary>
    Friend Function Find(Of T As Control)(ByVal prmForm As Control, ByVal prmName As String) As T
        ' Searches all nested children and takes the first match. If nothing matches, indexing (0)
        ' on the empty array throws.
        Return CType(prmForm.Controls.Find(prmName, True)(0), T)
    End Function

    ''' <summary>クリックする（マウスの押下と同じく先に選んでから。前のコントロールの検証が済む）</summary>
    Friend Sub Click(ByVal prmButton As Control)
        ' Activating and selecting first moves the focus the way a press would, so the previous
        ' control loses focus and runs its validation. The protected OnMouseClick is then invoked
        ' by reflection with a left click at (5, 5).
        prmButton.FindForm().Activate()
        prmButton.Select()
        Application.DoEvents()
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(prmButton, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>画面のその点（prmControl の中の座標）でマウスのクリックを受ける、いちばん上の見えているコントロール</summary>
    Friend Function ControlAt(ByVal prmControl As Control, ByVal prmPoint As Drawing.Point) As Control
        ' The point is turned into screen coordinates once. Each step then turns it into the
        ' current control's client coordinates and asks for the visible child there, descending
        ' until no child is found. For a point over a button inside a panel, the result is the
        ' button.
        Dim hit As Control = prmControl.FindForm()
        Dim pt As Drawing.Point = prmControl.PointToScreen(prmPoint)
        Do
            Dim child As Control = hit.GetChildAtPoint(hit.PointToClient(pt), GetChildAtPointSkip.Invisible)
            If child Is Nothing Then Return hit
            hit = child
        Loop
    End Function

    ''' <summary>ボタンを押す（利用者と同じく Click が起きる）</summary>
    Friend Sub PressButton(ByVal prmButton As Control)
        prmButton.FindForm().Activate()
        prmButton.Select()
        Application.DoEvents()
        ' A Button goes through PerformClick, which raises Click. Any other control gets the
        ' reflected OnMouseClick, as in Click.
        If TypeOf prmButton Is Button Then
            DirectCast(prmButton, Button).PerformClick()
            Application.DoEvents()
            Return
        End If
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(prmButton, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>画面の名前のボタンを押す（マウスの押下と同じく先にボタンを選んでから。前のコントロールの検証が済む）</summary>
    Friend Sub ClickButton(ByVal prmForm As Form, ByVal prmName As String)
        ' Same sequence as PressButton, but the control is looked up by name anywhere in the form
        ' and clicked at (1, 1).
        Dim btn As Control = Find(Of Control)(prmForm, prmName)
        prmForm.Activate()
        btn.Select()
        Application.DoEvents()
        If TypeOf btn Is Button Then
            CType(btn, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(btn, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>セルに打ち込んで次のセルへ移る（利用者と同じく LeaveCell が起きる）</summary>
    Friend Sub Input(ByVal prmSpread As ComSpread.ComSpread, ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmText As String)
        ' MoveActiveCell is a non-public FpSpread method, reached by reflection. The code enters
        ' the cell, sets its text, then moves one column right, so leaving the cell raises
        ' LeaveCell. Input at (2, 0) ends with the active cell at (2, 1).
        Dim move As MethodInfo = GetType(FarPoint.Win.Spread.FpSpread).GetMethod("MoveActiveCell", BindingFlags.Instance Or BindingFlags.NonPublic)
        move.Invoke(prmSpread, New Object() {prmRow, prmCol})
        prmSpread.ActiveSheet.Cells(prmRow, prmCol).Text = prmText
        move.Invoke(prmSpread, New Object() {prmRow, prmCol + 1})
    End Sub

    ''' <summary>
    ''' キーを押す: KeyDown はフォーカスのあるコントロール（編集中は編集コントロール）へ、文字は
    ''' グリッドの KeyPress へ渡す（グリッドが編集コントロールに打ち込む）。
    ''' </summary>
    Friend Sub キー(ByVal spread As ComSpread.ComSpread, ByVal key As Keys, Optional ByVal ch As Char = Nothing)
        ' While a cell is being edited, the key goes to the editing control instead of the grid.
        Dim target As Control = If(spread.EditMode, spread.EditingControl, CType(spread, Control))
        Dim e As New KeyEventArgs(key)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
        ' ch defaults to the zero Char, so leaving it out sends KeyDown only. The character is
        ' also dropped when a KeyDown handler set SuppressKeyPress, and it goes to the grid
        ' itself, not to target.
        If ch <> Nothing AndAlso Not e.SuppressKeyPress Then
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New KeyPressEventArgs(ch)})
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' prmAction の間、ShowDialog で開いた画面が出るたびに prmAnswer に渡す（prmAnswer が閉じる）。
    ''' </summary>
    Friend Sub WithDialogs(ByVal prmAction As Action, ByVal prmAnswer As Action(Of Form))
        Dim done As New List(Of Form)
        ' The WinForms timer ticks on the UI thread every 100 ms. Because ShowDialog keeps pumping
        ' messages while it blocks, ticks still arrive while prmAction waits on a dialog. The done
        ' list makes sure each form is answered once.
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     ' The snapshot from ToList is needed because prmAnswer may
                                     ' close forms and change OpenForms during the loop.
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If f.Visible AndAlso f.Modal AndAlso Not done.Contains(f) Then
                                             done.Add(f)
                                             prmAnswer(f)
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            prmAction()
            tmr.Stop()
        End Using
    End Sub

    ''' <summary>ファイルの選択画面に答える（prmFiles の先頭のファイルを選ぶ。無ければ取り消す）</summary>
    Friend Sub AnswerFileDialog(ByVal prmDialog As Form, ByVal prmFiles As Queue(Of String))
        ' The non-public "owner" field of the dialog form leads to the FileDialog, whose private
        ' combo box and buttons are then read through field.
        Dim dlg As Object = prmDialog.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(prmDialog)
        Dim field As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg)
        If prmFiles.Count > 0 Then
            CType(field("fileNameComboBox"), ComboBox).Text = prmFiles.Dequeue()
            ' Each answer uses up one queued name. A queue of two files answers two dialogs and
            ' cancels a third. BeginInvoke posts the button press so it runs after this tick
            ' handler returns.
            prmDialog.BeginInvoke(New Action(AddressOf CType(field("openSaveButton"), Button).PerformClick))
        Else
            prmDialog.BeginInvoke(New Action(AddressOf CType(field("cancelButton"), Button).PerformClick))
        End If
    End Sub

    ''' <summary>ファイルの選択画面にファイル名を入れて［保存］（［開く］）を押す</summary>
    Friend Sub SaveFileAs(ByVal prmDialog As Form, ByVal prmFile As String)
        Dim dlg As Object = prmDialog.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(prmDialog)
        Dim t As Type = GetType(FileDialog)
        CType(t.GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), ComboBox).Text = prmFile
        ' Unlike AnswerFileDialog, this calls the private button handler directly and at once,
        ' without posting it.
        t.GetMethod("OnClickOpenSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(dlg, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>丸い一覧（学期・学級の欄）で文字の項目を選ぶ（利用者が一覧から選ぶときと同じく ItemSelected が起きる）</summary>
    Friend Sub 一覧から選ぶ(ByVal prmCombo As ComControl.ComHimaCombobox, ByVal prmText As String)
        ' Items are matched by their ToString text. If nothing matches, the assertion message
        ' lists every item.
        Dim i As Integer = prmCombo.Items.FindIndex(Function(x) x.ToString() = prmText)
        Assert.True(i >= 0, prmText & " が無い：" & String.Join(",", prmCombo.Items))
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' A new dropdown with index i selected is placed in the private _DropDown field, then the
        ' private ItemSelected runs with the combo as sender, as it would after a user's choice.
        GetType(ComControl.ComHimaCombobox).GetField("_DropDown", flags).SetValue(prmCombo, New ComControl.ComHimaDropDown With {.SelectedItem = i})
        GetType(ComControl.ComHimaCombobox).GetMethod("ItemSelected", flags).Invoke(prmCombo, New Object() {prmCombo, EventArgs.Empty})
        Application.DoEvents()
    End Sub

End Module
