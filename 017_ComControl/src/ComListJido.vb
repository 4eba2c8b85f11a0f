' Wraps a list box that shows pupils from a LIST_JD_BASE. It builds a DataTable holding the id, a
' padded number-plus-name display text, the bare name and the number, then binds it with JidoId as
' the value and JidoNm as the display text. The cached fields _SelectedIndex and _SelectedValue
' are copied from the inner list on load and on each selection change. The outward
' SelectedIndexChanged event fires only while SetListJido is not running. Row helpers read, delete
' or add rows directly in the bound table, mouse events are passed through, and items are drawn by
' hand with striped odd rows.
Imports ComClass
Imports ComShare

Public Class ComListJido
    ''' <summary>
    ''' True only while SetListJido rebinds the list, so selection changes caused by binding do not
    ''' raise the outward event.
    ''' </summary>
    Private _LoadFlg As Boolean = False

    Public Event SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event lstJido_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event lstJido_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event lstJido_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' Starts at -1, meaning no selection, until SetListJido or a selection change copies the inner
    ''' list's index.
    ''' </summary>
    Private _SelectedIndex As Integer = -1
    <System.ComponentModel.Description("SelectedIndex")> _
    Public Property SelectedIndex() As Integer
        Get
            Return _SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            ' Assigning the inner index also triggers lstJido_SelectedIndexChanged, which copies
            ' the index and value again and, outside loading, raises the outward event.
            _SelectedIndex = Value
            Me.lstJido.SelectedIndex = _SelectedIndex

        End Set
    End Property

    <System.ComponentModel.Description("SelectedIndex2")> _
    Public ReadOnly Property SelectedIndex2() As Integer
        Get
            ' Reads the inner list directly, unlike SelectedIndex, which returns the cached copy.
            Return Me.lstJido.SelectedIndex

        End Get
    End Property

    Private _SelectedValue As String = String.Empty
    <System.ComponentModel.Description("SelectedValue")> _
    Public Property SelectedValue() As String
        Get
            Return _SelectedValue
        End Get
        Set(ByVal Value As String)
            _SelectedValue = Value
            ' Selecting by value moves the inner list to the row whose JidoId matches, and the
            ' change handler then refreshes both cached fields.
            Me.lstJido.SelectedValue = _SelectedValue

        End Set
    End Property

    <System.ComponentModel.Description("SelectedItemText")> _
    Public ReadOnly Property SelectedItemText() As String
        Get
            Dim intCnt As Integer
            Dim strJidoNm As String

            ' Column 1 is JidoNm, e.g. " 7  Name", and the text after the first double space is
            ' returned, here "Name". A selection must exist, because index -1 is not a valid Items
            ' position.
            strJidoNm = CType(Me.lstJido.Items(Me.SelectedIndex2), DataRowView).Row.Item(1).ToString
            intCnt = strJidoNm.IndexOf("  ")
            Return strJidoNm.Substring(intCnt + 2)

        End Get
    End Property

    <System.ComponentModel.Description("SelectedItemValue")> _
    Public ReadOnly Property SelectedItemValue() As String
        Get
            Dim strMeiboNo As String

            ' Column 0 is JidoId, so this returns the pupil id of the selected row whatever the
            ' local name says, and it also needs a selection.
            strMeiboNo = CType(Me.lstJido.Items(Me.SelectedIndex2), DataRowView).Row.Item(0).ToString
            Return strMeiboNo

        End Get
    End Property

    <System.ComponentModel.Description("Items")> _
    Public ReadOnly Property Items() As ListBox.ObjectCollection
        Get
            Return Me.lstJido.Items
        End Get
    End Property


    ''' <summary>
    '''  リストボックスに児童データを表示します
    ''' </summary>
    ''' <param name="L_JD_BASE">児童マスタデータ</param>
    ''' <remarks></remarks>
    Public Sub SetListJido(ByVal L_JD_BASE As ComClass.LIST_JD_BASE)
        Try
            ' Set before rebinding and cleared in Finally, so even a failed load leaves the flag
            ' off.
            _LoadFlg = True
            Dim dt As DataTable
            Dim dr As DataRow

            '一覧データのデータテーブルを作成
            dt = New DataTable
            dt.Columns.Add("JidoId", Type.GetType("System.String"))
            dt.Columns.Add("JidoNm", Type.GetType("System.String"))
            dt.Columns.Add("JidoNmOnly", Type.GetType("System.String"))
            ' MeiboNo is stored as Int32, next to the text display column that also carries the
            ' number.
            dt.Columns.Add("MeiboNo", Type.GetType("System.Int32"))

            For Each jidoBase As JD_BASE In L_JD_BASE.LIST
                dr = dt.NewRow
                dr("JidoId") = jidoBase.JidoId
                ' The number is right-aligned to two characters, then two spaces, then the name:
                ' MeiboNo 5 and name A give " 5  A", which SelectedItemText later splits on the
                ' double space.
                dr("JidoNm") = jidoBase.MeiboNo.ToString.PadLeft(2, " "c) & Space(2) & jidoBase.Name
                dr("JidoNmOnly") = jidoBase.Name
                dr("MeiboNo") = jidoBase.MeiboNo
                dt.Rows.Add(dr)
            Next
            'DataSource設定
            Me.lstJido.DataSource = dt
            'Valueメンバ設定
            Me.lstJido.ValueMember = "JidoId"
            '表示テキストメンバ設定
            Me.lstJido.DisplayMember = "JidoNm"
            ' An empty table leaves the index at -1 and the cached value empty.
            If dt.Rows.Count > 0 Then
                Me.lstJido.SelectedIndex = 0
            End If
            Me._SelectedIndex = Me.lstJido.SelectedIndex
            If Me.lstJido.SelectedValue Is Nothing Then
                Me._SelectedValue = String.Empty
            Else
                Me._SelectedValue = Me.lstJido.SelectedValue.ToString
            End If
        Catch ex As Exception
            Throw
        Finally
            _LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    '''  児童ＩＤを取得します
    ''' </summary>
    ''' <param name="intCnt">リストボックスのカウント</param>
    ''' <returns>児童ID</returns>
    ''' <remarks></remarks>
    Public Function GetJidoId(ByVal intCnt As Integer) As String
        ' intCnt indexes the bound table's Rows directly. Before any load there is no table and an
        ' empty string is returned.
        If Me.lstJido.DataSource Is Nothing Then
            Return String.Empty
        End If
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        Return dt.Rows(intCnt).Item("JidoId").ToString
    End Function
    ''' <summary>
    '''  児童名を取得します
    ''' </summary>
    ''' <param name="intCnt">リストボックスのカウント</param>
    ''' <returns>表示している児童名</returns>
    ''' <remarks></remarks>
    Public Function GetJidoNm(ByVal intCnt As Integer) As String
        If Me.lstJido.DataSource Is Nothing Then
            Return String.Empty
        End If
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        ' Returns the padded display text, unlike GetJidoNmOnly, which returns the bare name.
        Return dt.Rows(intCnt).Item("JidoNm").ToString
    End Function

    ''' <summary>
    '''  児童名を取得します
    ''' </summary>
    ''' <param name="intCnt">リストボックスのカウント</param>
    ''' <returns>児童名</returns>
    ''' <remarks></remarks>
    Public Function GetJidoNmOnly(ByVal intCnt As Integer) As String
        If Me.lstJido.DataSource Is Nothing Then
            Return String.Empty
        End If
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        Return dt.Rows(intCnt).Item("JidoNmOnly").ToString
    End Function

    ''' <summary>
    '''  名簿番号を取得します
    ''' </summary>
    ''' <param name="intCnt">リストボックスのカウント</param>
    ''' <returns>名簿番号</returns>
    ''' <remarks></remarks>
    Public Function GetMeiboNo(ByVal intCnt As Integer) As Integer
        If Me.lstJido.DataSource Is Nothing Then
            ' -1 marks a list that has never been loaded.
            Return -1
        End If
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        Return clsUtil.gfncNullDefInt(dt.Rows(intCnt).Item("MeiboNo").ToString)
    End Function
    ''' <summary>
    ''' 児童リストの指定行データを削除します
    ''' </summary>
    ''' <param name="idx"></param>
    ''' <remarks></remarks>
    Public Sub lstRemoveAt(ByVal idx As Integer)
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        ' Rows added by SetListJido are still in the Added state, so Delete removes them from the
        ' table outright rather than leaving them marked as deleted.
        dt.Rows(idx).Delete()

    End Sub

    ''' <summary>
    ''' 児童リストの指定行データを削除します
    ''' </summary>
    ''' <param name="id"></param>
    ''' <remarks></remarks>
    Public Sub lstRemoveAtId(ByVal id As String)
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        Dim r() As DataRow

        ' Single quotes are doubled to keep the filter expression valid, e.g. a'b becomes 'a''b'.
        ' Nothing is matched as an empty id.
        r = dt.Select("JidoId = '" & If(id, String.Empty).Replace("'", "''") & "'")
        For i As Integer = 0 To r.Length - 1
            ' Rows that are already deleted are skipped, since deleting them again throws.
            If r(i).RowState <> DataRowState.Deleted Then
                r(i).Delete()
            End If
        Next

    End Sub
    Public Sub lstAddRow(ByVal jidoId As String, ByVal jidoNm As String)
        Dim dt As DataTable = CType(Me.lstJido.DataSource, DataTable)
        ' Clone copies only the schema; the sorted rows are imported into it below.
        Dim dtn As DataTable = dt.Clone
        ' Only the id and display text are filled, so JidoNmOnly and MeiboNo stay null on the new
        ' row.
        Dim n As DataRow = dt.NewRow

        n.Item("JidoId") = jidoId
        n.Item("JidoNm") = jidoNm
        dt.Rows.Add(n)

        'ソートが効かないため再構築
        Dim dv As New DataView(dt)
        ' The sort uses the display text, which begins with the padded two-character number.
        dv.Sort = "JidoNm"
        For Each dvr As DataRowView In dv
            dtn.ImportRow(dvr.Row)
        Next
        ' Rebinding replaces the table, so the other helpers now work on the sorted copy.
        Me.lstJido.DataSource = dtn
    End Sub

    ''' <summary>
    ''' Re-raised with the inner list as sender, so handlers see lstJido rather than this control.
    ''' </summary>
    Private Sub lstJido_MouseDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstJido.MouseDown
        RaiseEvent lstJido_MouseDown(sender, e)
    End Sub

    Private Sub lstJido_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstJido.MouseMove
        RaiseEvent lstJido_MouseMove(sender, e)
    End Sub

    Private Sub lstJido_MouseUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstJido.MouseUp
        RaiseEvent lstJido_MouseUp(sender, e)
    End Sub

    Private Sub lstJido_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstJido.SelectedIndexChanged
        Try
            If _LoadFlg = True Then
                Exit Sub
            End If
            ' The cache is updated here only outside loading, because SetListJido fills it itself.
            Me._SelectedIndex = Me.lstJido.SelectedIndex

            ' SelectedValue is Nothing when no row is selected, and that is stored as an empty
            ' string.
            If Me.lstJido.SelectedValue Is Nothing Then
                Me._SelectedValue = String.Empty
            Else
                Me._SelectedValue = Me.lstJido.SelectedValue.ToString
            End If

            RaiseEvent SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub lstJido_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstJido.DrawItem

        Try
            ' Skips draw calls on an empty list, where Items(e.Index) would fail.
            If Me.lstJido.Items.Count = 0 Then Exit Sub
            Dim drv As DataRowView = TryCast(Me.lstJido.Items(e.Index), DataRowView)
            Dim text As String
            ' Bound items are DataRowViews and show JidoNm, while other items fall back to their
            ' own text.
            If (Not drv Is Nothing) Then
                text = drv("JidoNm").ToString
            Else
                text = Me.lstJido.Items(e.Index).ToString
            End If

            '背景色を塗りつぶす
            e.DrawBackground()

            'フォーカスのある項目はDrawFocusRectangleで代わりに色を変える
            If (e.State And Windows.Forms.DrawItemState.Selected) <> Windows.Forms.DrawItemState.Selected Then
                'フォーカスのない項目は奇数行の項目に色を付ける
                If e.Index Mod 2 = 1 Then
                    Using brStripe As New SolidBrush(Color.FromArgb(247, 247, 240))
                        e.Graphics.FillRectangle(brStripe, New RectangleF(CType(e.Bounds.X, Single), CType(e.Bounds.Y, Single), CType(e.Bounds.Width, Single), CType(e.Bounds.Height, Single)))
                    End Using
                End If
            End If
            '描画する
            Using brText As New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(text, e.Font, brText, New RectangleF(CType(e.Bounds.X, Single), CType(e.Bounds.Y, Single), CType(e.Bounds.Width, Single), CType(e.Bounds.Height, Single)))
            End Using
            'フォーカスのある項目はフォーカスを示す四角を描画
            e.DrawFocusRectangle()
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
