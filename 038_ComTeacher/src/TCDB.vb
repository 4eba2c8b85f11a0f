Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生テーブル(M_*)の読み書きの共通処理。
    ''' 行クラスの同じ名前のプロパティを列として読み書きし、値はすべてパラメータ(?)で渡す。
    ''' </summary>
    Friend Module TCDB

        ''' <summary>
        ''' 接続していなければ現在のデータベースに接続する。接続したときだけ True（呼び出し側が切断する）。
        ''' 接続中の clsDB に Connect() を呼ぶと、別のファイルにつないでいるときにそれを閉じてしまうため。
        ''' </summary>
        Friend Function Open(ByVal prmDB As clsDB) As Boolean
            ' Pair the result with "If Opened Then DisConnect" in a Finally, as TCN does. That way
            ' only the caller that opened the connection closes it.
            If prmDB.IsConnected() Then Return False
            prmDB.Connect()
            Return True
        End Function

        ''' <summary>
        ''' 先生ID・学年で絞って全列を読む。空の先生IDと 0 以下の学年は絞らない。
        ''' prmNendo が True の表は今年度(G_Nendo)の行だけを読む（prmDB が読込時に年度を無視なら年度で絞らない）。
        ''' </summary>
        Friend Function SelectTable(ByVal prmDB As clsDB, _
                                    ByVal prmTable As String, _
                                    ByVal prmTeacherId As String, _
                                    ByVal prmNen As Integer, _
                                    ByVal prmNendo As Boolean, _
                                    ByVal prmOrder As String) As DataTable
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     * ")
            SQL.AppendLine(" FROM ")
            ' The table name and the sort order go into the SQL text as they are, not as
            ' parameters.
            SQL.AppendLine("     " & prmTable)
            SQL.AppendLine(" WHERE ")
            ' Always true, so every scope condition can start with AND whether or not an earlier
            ' one was added.
            SQL.AppendLine("     0 = 0 ")
            ' For example, SelectTable(db, "M_YOTEI", id, -1, False, "Date, ClassId") gives WHERE
            ' 0 = 0 AND TeacherId = ? ORDER BY Date, ClassId, with one value.
            AppendScope(SQL, Values, prmTeacherId, prmNen, prmNendo AndAlso Not prmDB.読込時に年度を無視)
            If Not String.IsNullOrEmpty(prmOrder) Then
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("     " & prmOrder)
            End If

            Return prmDB.FillParams(SQL.ToString, Values.ToArray)
        End Function

        ''' <summary>
        ''' 通知表の書式の表を書式名・学年で読む（学年が 0 以下なら全学年）。
        ''' </summary>
        Friend Function SelectSyoshiki(ByVal prmDB As clsDB, ByVal prmTable As String, ByVal prmSyoshikiMei As String, _
                                       ByVal prmNen As Integer, ByVal prmOrder As String) As DataTable
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("     * ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     " & prmTable)
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     SyoshikiMei = ? ")
            Values.Add(prmSyoshikiMei)
            ' No teacher or year condition is added, so only the form name and the grade narrow
            ' the rows.
            AppendScope(SQL, Values, String.Empty, prmNen, False)
            ' ORDER BY is always written, so prmOrder must not be empty here.
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("     " & prmOrder)

            Return prmDB.FillParams(SQL.ToString, Values.ToArray)
        End Function

        ''' <summary>
        ''' SelectTable の結果を行クラスのリストにする（列は同じ名前のプロパティに入る）。
        ''' </summary>
        Friend Function SelectList(Of T As New)(ByVal prmDB As clsDB, _
                                                ByVal prmTable As String, _
                                                ByVal prmTeacherId As String, _
                                                ByVal prmNen As Integer, _
                                                ByVal prmNendo As Boolean, _
                                                ByVal prmOrder As String) As List(Of T)
            Dim ret As New List(Of T)
            ' T needs a parameterless constructor. Each row becomes a new T, filled by
            ' SetDataValue from the same-named columns.
            Using dt As DataTable = SelectTable(prmDB, prmTable, prmTeacherId, prmNen, prmNendo, prmOrder)
                For Each dr As DataRow In dt.Rows
                    Dim DAT As New T
                    clsDB.SetDataValue(DAT, dt, dr)
                    ret.Add(DAT)
                Next
            End Using
            Return ret
        End Function

        ''' <summary>
        ''' 読込と同じ範囲（先生ID・学年・年度）の行をすべて削除する。
        ''' </summary>
        Friend Sub DeleteScope(ByVal prmDB As clsDB, _
                               ByVal prmTable As String, _
                               ByVal prmTeacherId As String, _
                               ByVal prmNen As Integer, _
                               ByVal prmNendo As Boolean)
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)

            SQL.AppendLine(" DELETE FROM " & prmTable)
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            ' Unlike SelectTable, the year flag is used as given, with no 読込時に年度を無視 check. An
            ' empty teacher ID, a grade of 0 or less and False remove every row of the table.
            AppendScope(SQL, Values, prmTeacherId, prmNen, prmNendo)

            prmDB.ExecuteParams(SQL.ToString, Values.ToArray)
        End Sub

        ''' <summary>
        ''' 1行を追加する。列の値は行クラスの同じ名前のプロパティから取る。
        ''' </summary>
        Friend Sub InsertRow(ByVal prmDB As clsDB, ByVal prmTable As String, ByVal prmDAT As Object, ByVal prmColumns As String())
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)

            SQL.AppendLine(" INSERT INTO " & prmTable & " ( ")
            ' A spec "Col=Prop" gives the column Col. For example, {"Nendo", "Date=datDate"} gives
            ' "Nendo, Date", then "?, ?", and takes its values from the properties Nendo and
            ' datDate.
            SQL.AppendLine("     " & String.Join(", ", prmColumns.Select(Function(col) ColumnName(col))))
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("     " & String.Join(", ", Enumerable.Repeat("?", prmColumns.Length)))
            SQL.AppendLine(" ) ")
            For Each col As String In prmColumns
                ' Values are added in column order so they line up with the placeholders.
                Values.Add(ColumnValue(prmDAT, col))
            Next

            prmDB.ExecuteParams(SQL.ToString, Values.ToArray)
        End Sub

        ''' <summary>
        ''' キー列が同じ行を削除する。
        ''' </summary>
        Friend Sub DeleteRow(ByVal prmDB As clsDB, ByVal prmTable As String, ByVal prmDAT As Object, ByVal prmKeys As String())
            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)

            SQL.AppendLine(" DELETE FROM " & prmTable)
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            ' Every key column becomes an AND condition. An empty key array deletes every row of
            ' the table.
            For Each col As String In prmKeys
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     " & ColumnName(col) & " = ? ")
                Values.Add(ColumnValue(prmDAT, col))
            Next

            prmDB.ExecuteParams(SQL.ToString, Values.ToArray)
        End Sub

        ''' <summary>
        ''' 1行の更新。削除フラグが 1 ならキーの行を削除し、それ以外はキーの行を入れ替える。
        ''' </summary>
        Friend Sub WriteRow(ByVal prmDB As clsDB, ByVal prmTable As String, ByVal prmDAT As Object, _
                            ByVal prmColumns As String(), ByVal prmKeys As String(), ByVal prmDelFlg As Integer)
            ' The delete always runs first, so an insert replaces the key row rather than
            ' duplicating it.
            Call DeleteRow(prmDB, prmTable, prmDAT, prmKeys)
            If prmDelFlg <> 1 Then
                Call InsertRow(prmDB, prmTable, prmDAT, prmColumns)
            End If
        End Sub

        ''' <summary>
        ''' 列の指定 "列名=プロパティ名" の列名（"=" がなければそのまま）
        ''' </summary>
        Private Function ColumnName(ByVal prmColumn As String) As String
            ' Keeps the text before the first "=", or the whole spec when there is none.
            Return prmColumn.Split("="c)(0)
        End Function

        ''' <summary>
        ''' 列と同じ名前（"列名=プロパティ名" ならそのプロパティ）の値（Nothing は DBNull）。
        ''' </summary>
        Private Function ColumnValue(ByVal prmDAT As Object, ByVal prmColumn As String) As Object
            Dim Parts As String() = prmColumn.Split("="c)
            ' The last part after splitting is the property name, or the whole spec when there is
            ' no "=". CallByName reads that property by late binding, so a property name that does
            ' not exist throws.
            Dim Value As Object = CallByName(prmDAT, Parts(Parts.Length - 1), CallType.Get)
            If Value Is Nothing Then
                Return DBNull.Value
            End If
            If TypeOf Value Is Boolean Then
                ' Booleans are stored as 1 and 0.
                Return If(CBool(Value), 1, 0)
            End If
            Return Value
        End Function

        ''' <summary>
        ''' Each condition is added only when it applies: a non-empty teacher ID, a grade above 0,
        ''' or a True year flag. Its value is added at the same moment to keep placeholder order.
        ''' </summary>
        Private Sub AppendScope(ByVal SQL As System.Text.StringBuilder, ByVal Values As List(Of Object), _
                                ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmNendo As Boolean)
            If Not String.IsNullOrEmpty(prmTeacherId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId = ? ")
                Values.Add(prmTeacherId)
            End If
            If prmNen > 0 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nen = ? ")
                Values.Add(prmNen)
            End If
            If prmNendo Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nendo = ? ")
                Values.Add(ComShare.GL.clsGlobal.G_Nendo)
            End If
        End Sub

    End Module

End Namespace
