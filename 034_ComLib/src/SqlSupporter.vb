Imports System.Reflection

''' <summary>
''' 列名と値を溜めて INSERT / UPDATE 文と WHERE 句を作る
''' 値は StringBuilderEx の {0} と同じ規則でSQLのリテラルにする。
''' </summary>
Public Class SqlSupporter

    ''' <summary>値の種類</summary>
    Public Enum Enum種類
        ''' <summary>値の型のまま（文字列は'…'、数値はそのまま）</summary>
        通常
        ''' <summary>常に文字列</summary>
        文字列
    End Enum

    ''' <summary>
    ''' Column names in the order they were added. _Values holds the matching literal at the same
    ''' index, and only Add appends to either list, so the two stay paired.
    ''' </summary>
    Private ReadOnly _Columns As New List(Of String)
    Private ReadOnly _Values As New List(Of String)

    ''' <summary>列を追加</summary>
    Public Sub Add(ByVal prmColumn As String, ByVal prmValue As Object, Optional ByVal prmKind As Enum種類 = Enum種類.通常)
        _Columns.Add(prmColumn)
        ' With the 文字列 kind a value is always quoted and its quotes doubled, so the number 5
        ' becomes '5'. Nothing and DBNull fall through to ToLiteral and become NULL.
        If prmKind = Enum種類.文字列 AndAlso prmValue IsNot Nothing AndAlso Not TypeOf prmValue Is DBNull Then
            _Values.Add("'" & prmValue.ToString().Replace("'", "''") & "'")
        Else
            ' ToLiteral leaves an already quoted string alone, so the text 'ab' stays 'ab' here
            ' but becomes '''ab''' with the 文字列 kind.
            _Values.Add(StringBuilderEx.ToLiteral(prmValue))
        End If
    End Sub

    ''' <summary>オブジェクトの公開プロパティを全て列として追加</summary>
    Public Sub Add(ByVal prmEntity As Object)
        AddEx(prmEntity)
    End Sub

    ''' <summary>オブジェクトの公開プロパティを、指定したもの以外列として追加</summary>
    Public Sub AddEx(ByVal prmEntity As Object, ByVal ParamArray prmExcept As String())
        For Each prop As PropertyInfo In prmEntity.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            ' Write-only properties and indexers are skipped, and names in prmExcept must match
            ' property names exactly.
            If Not prop.CanRead OrElse prop.GetIndexParameters().Length > 0 Then Continue For
            If prmExcept IsNot Nothing AndAlso prmExcept.Contains(prop.Name) Then Continue For
            Add(prop.Name, prop.GetValue(prmEntity, Nothing))
        Next
    End Sub

    ''' <summary>INSERT文</summary>
    Public Function InsertSql(ByVal prmTable As String) As String
        Return "INSERT INTO " & prmTable & " (" & String.Join(", ", _Columns) & ") VALUES (" & String.Join(", ", _Values) & ")"
    End Function

    ''' <summary>UPDATE文</summary>
    Public Function UpdateSql(ByVal prmTable As String, ByVal prmWhere As String) As String
        Dim sets As New List(Of String)
        For i As Integer = 0 To _Columns.Count - 1
            sets.Add(_Columns(i) & " = " & _Values(i))
        Next
        ' prmWhere is appended unchanged, so it must already be valid SQL, such as the Where of
        ' another SqlSupporter.
        Return "UPDATE " & prmTable & " SET " & String.Join(", ", sets) & " WHERE " & prmWhere
    End Function

    ''' <summary>追加した列の「列 = 値」を AND でつないだもの</summary>
    Public ReadOnly Property Where As String
        Get
            Dim conds As New List(Of String)
            For i As Integer = 0 To _Columns.Count - 1
                conds.Add(_Columns(i) & " = " & _Values(i))
            Next
            ' For id = 3 and name 'A' this gives id = 3 AND name = 'A'. With no columns added it
            ' returns an empty string.
            Return String.Join(" AND ", conds)
        End Get
    End Property

    ''' <summary>型のインスタンスを作り、行の同名の列の値を入れて返す</summary>
    Public Shared Function CreateObject(ByVal prmType As Type, ByVal prmDT As DataTable, ByVal prmDR As DataRow) As Object
        ' prmType needs a public parameterless constructor for Activator.CreateInstance. The new
        ' object is then passed with the table and row to DB.clsDB.SetDataValue.
        Dim obj As Object = Activator.CreateInstance(prmType)
        DB.clsDB.SetDataValue(obj, prmDT, prmDR)
        Return obj
    End Function

End Class
