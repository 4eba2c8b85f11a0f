Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' ComHimaCombobox（学期・教科などの選択）: クリックで開く一覧は表示行数分の高さで出て、
''' 一覧の行を選ぶとその行が選択になり SelectedIndexChanged が起きる（画面はこれで読み直す）。
''' </summary>
Public Class ComControlTests

    <Fact>
    Public Sub 開いた一覧は表示行数分の高さで選んだ行が選択になる()
        ' The combo box is added to a shown form so that it has a real window and size before the
        ' mouse is simulated.
        Using frm As New Form()
            Dim cmb As New ComControl.ComHimaCombobox With {.Size = New Size(200, 36)}
            ' Fifteen items, so there are more rows than the ten that the height check below
            ' requires.
            For i As Integer = 1 To 15
                cmb.Items.Add(i & "学期")
            Next
            ' The selection is set before the handler is attached, so this initial index is not
            ' recorded in changed.
            cmb.SelectedIndex = 0
            Dim changed As New List(Of Integer)
            AddHandler cmb.SelectedIndexChanged, Sub(s, e) changed.Add(cmb.SelectedIndex)
            frm.Controls.Add(cmb)
            frm.Show()
            Application.DoEvents()

            マウス(cmb, "OnMouseDown", 50, 10)
            ' The drop-down list is only reachable through the private _DropDown field, so it is
            ' read by reflection after the mouse-down has opened it.
            Dim list As ComControl.ComHimaDropDown = DirectCast(GetType(ComControl.ComHimaCombobox).GetField("_DropDown", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(cmb), ComControl.ComHimaDropDown)
            ' One row's text height is the font height rounded up plus 4. For a font height of
            ' 15.2, this gives 16 + 4 = 20.
            Dim rowHeight As Integer = CInt(Math.Ceiling(cmb.Font.GetHeight)) + 4
            Assert.True(list.Visible)
            Assert.Equal(cmb.ClientSize.Width, list.Width)
            ' The list must be at least ten rows tall. The message reports the actual height when
            ' it is not.
            Assert.True(list.Height >= 10 * rowHeight, "一覧の高さ " & list.Height)

            ' 4行目（1行 = 文字の高さ + 上下の枠 2 + 行間 2）の中ほどで離す
            マウス(list, "OnMouseMove", 50, 3 * (rowHeight + 2) + rowHeight \ 2)
            マウス(list, "OnMouseUp", 50, 3 * (rowHeight + 2) + rowHeight \ 2)
            ' DoEvents lets any messages posted by the mouse-up be processed before the
            ' assertions.
            Application.DoEvents()

            ' Exactly one change event is expected, and it carries index 3. With rowHeight 20, the
            ' release point is 3 × 22 + 10 = 76, which lands inside the fourth row.
            Assert.Equal({3}, changed.ToArray())
            ' The text follows the new index: item 3 is "4学期".
            Assert.Equal("4学期", cmb.Text)
        End Using
    End Sub

    ''' <summary>
    ''' ComClassicComboBox: フォームに置く前（ユーザーコントロールの作成中など）に選んでも、選択の変更が
    ''' 通知される（例外で止まらない）。
    ''' </summary>
    <Fact>
    Public Sub フォームに置く前のコンボで選んでも選択の変更が通知される()
        ' The combo box is never added to a form, so it has no parent and no window while the
        ' selection changes.
        Using cmb As New ComControl.ComClassicComboBox()
            cmb.Items.AddRange(New Object() {"1学期", "2学期", "3学期"})
            Dim changed As New List(Of Integer)
            AddHandler cmb.CustomSelectedIndexChanged, Sub(s, e) changed.Add(cmb.SelectedIndex)
            ' Setting the index must raise CustomSelectedIndexChanged once, with the new index 1
            ' already in place.
            cmb.SelectedIndex = 1
            Assert.Equal({1}, changed.ToArray())
            Assert.Equal("2学期", cmb.Text)
        End Using
    End Sub

    ''' <summary>
    ''' ComHimaSubjectCombo: 外国語を別のコード（画面の設定は 10）で返す設定では、その返したコードを
    ''' 入れ直すと外国語が選ばれる（画面は前に選んだ教科をこのコードで選び直す）。
    ''' </summary>
    <Fact>
    Public Sub 外国語の変換コードで選ぶと外国語が選ばれる()
        ' G_SubjectCd is a shared global that the combo writes to. Its value is saved here and
        ' restored in Finally, so later tests see the same value.
        Dim subjectCd As Integer = ComShare.GL.clsGlobal.G_SubjectCd
        Try
            ' The conversion code is set to 10, so the item with SubjectCd 14 is reported as 10.
            Using cmb As New ComControl.ComHimaSubjectCombo With {.Size = New Size(200, 36), .外国語教科変換コード = 10}
                cmb.Items.Add(New TaldeLix.SY_SUBJECT With {.SubjectCd = 1})
                cmb.Items.Add(New TaldeLix.SY_SUBJECT With {.SubjectCd = 14})
                cmb.SelectedIndex = 0

                ' Setting the converted code 10 must select index 1, the item holding 14, and
                ' SelectedValue must report 10 rather than 14.
                cmb.SelectedValue = 10
                Assert.Equal(1, cmb.SelectedIndex)
                Assert.Equal(10, cmb.SelectedValue)

                ' The selection is reset first, so the next assignment is a real change.
                cmb.SelectedIndex = 0
                cmb.SelectedValue = 14
                Assert.Equal(1, cmb.SelectedIndex)
                ' Setting the raw code 14 also selects index 1, and the global subject code
                ' receives the converted 10.
                Assert.Equal(10, ComShare.GL.clsGlobal.G_SubjectCd)
            End Using
        Finally
            ComShare.GL.clsGlobal.G_SubjectCd = subjectCd
        End Try
    End Sub

    ''' <summary>
    ''' ComHimaButton.GetButtonImages: 通常・マウスオーバー・押下の画像（_1, _2, _3）を順に返す。
    ''' </summary>
    <Fact>
    Public Sub ボタン画像は状態ごとの画像を返す()
        ' The three returned bitmaps are checked by width, in the order normal, hover, pressed.
        Dim imgs As Bitmap() = ComControl.ComHimaButton.GetButtonImages("表エリア背景_国語")
        Assert.Equal(33, imgs(0).Width)
        Assert.Equal(836, imgs(1).Width)
        Assert.Equal(33, imgs(2).Width)
    End Sub

    ''' <summary>
    ''' This simulates a left single click event by invoking the named protected mouse handler on
    ''' the control's runtime type, passing the point (x, y).
    ''' </summary>
    Private Shared Sub マウス(ByVal target As Control, ByVal method As String, ByVal x As Integer, ByVal y As Integer)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>
    ''' ComHimaEdit.ValidCharacter: 並べた文字だけが入力でき、それ以外の文字は打っても入らない（Backspace は効く）。
    ''' </summary>
    <Fact>
    Public Sub 入力可能文字に並べた文字だけが入力できる()
        ' Only the ten digits are allowed.
        Using edit As New ComControl.ComHimaEdit With {.ValidCharacter = "0123456789"}
            ' The key handler is private, so it is called by reflection with the edit control as
            ' sender.
            Dim keyPress As MethodInfo = GetType(ComControl.ComHimaEdit).GetMethod("TextBox_KeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim digit As New KeyPressEventArgs("5"c)
            Dim letter As New KeyPressEventArgs("a"c)
            Dim backspace As New KeyPressEventArgs(ControlChars.Back)
            keyPress.Invoke(edit, New Object() {edit, digit})
            keyPress.Invoke(edit, New Object() {edit, letter})
            keyPress.Invoke(edit, New Object() {edit, backspace})
            ' Handled = False lets the digit through. Handled = True on the letter swallows it.
            ' Backspace is allowed even though it is not in the list.
            Assert.False(digit.Handled)
            Assert.True(letter.Handled)
            Assert.False(backspace.Handled)
        End Using
    End Sub

End Class
