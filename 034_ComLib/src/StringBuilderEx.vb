Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' SQL文作成用のStringBuilder
''' {0},{1}… は値をSQLのリテラルにして（文字列は'…'で囲み ' を重ねる、数値はそのまま、Nothing は NULL）、
''' {V0},{V1}… は値をそのまま（テーブル名・Excelの式など）差し込む。
''' </summary>
Public Class StringBuilderEx

    ''' <summary>
    ''' Accumulates lines. ToString returns everything appended since construction or the last
    ''' Clear.
    ''' </summary>
    Private ReadOnly _Builder As New StringBuilder

    ''' <summary>差し込み位置 {n} / {Vn}</summary>
    Private Shared ReadOnly _Place As New Regex("\{(V?)(\d+)\}")

    ''' <summary>一行追加</summary>
    Public Sub AppendLine(ByVal prmText As String)
        _Builder.AppendLine(prmText)
    End Sub

    ''' <summary>値を差し込んで一行追加</summary>
    Public Sub AppendLine(ByVal prmFormat As String, ByVal ParamArray prmValues As Object())
        _Builder.AppendLine(Format(prmFormat, prmValues))
    End Sub

    ''' <summary>クリア</summary>
    Public Sub Clear()
        _Builder.Clear()
    End Sub

    Public Overrides Function ToString() As String
        Return _Builder.ToString()
    End Function

    ''' <summary>値を差し込んだ文字列を返す</summary>
    Public Shared Function Format(ByVal prmFormat As String, ByVal ParamArray prmValues As Object()) As String
        ' 引数に Nothing だけを渡すと配列そのものが Nothing になる
        If prmValues Is Nothing Then prmValues = New Object() {Nothing}
        ' Regex.Replace scans the format once and does not rescan inserted text, so a value
        ' containing {0} stays literal. For example, Format("SELECT * FROM {V0} WHERE id = {1}",
        ' "T", 3) gives SELECT * FROM T WHERE id = 3.
        Return _Place.Replace(prmFormat,
            Function(m As Match)
                ' The number inside the braces is an index into prmValues, so {2} with only two
                ' values throws IndexOutOfRangeException.
                Dim value As Object = prmValues(CInt(m.Groups(2).Value))
                If m.Groups(1).Value = "V" Then
                    Return If(value Is Nothing, String.Empty, value.ToString())
                End If
                ' 書式の側で '{0}' と囲んであるものは、呼び出し元で ' を重ねてあるのでそのまま
                If m.Index > 0 AndAlso prmFormat(m.Index - 1) = "'"c _
                    AndAlso m.Index + m.Length < prmFormat.Length AndAlso prmFormat(m.Index + m.Length) = "'"c Then
                    ' The value is written raw only when a quote sits directly before and after
                    ' the placeholder, as in name = '{0}'. A value O''Brien then yields 'O''Brien'
                    ' with no further doubling.
                    Return If(value Is Nothing, String.Empty, value.ToString())
                End If
                Return ToLiteral(value)
            End Function)
    End Function

    ''' <summary>
    ''' 値をSQLのリテラルにする
    ''' 既にリテラルになっている文字列（clsUtil.gfncNullCnvStr の戻り値など）は二重に囲まない。
    ''' 日付は yyyyMMdd の文字列、真偽値は 1/0。
    ''' </summary>
    Friend Shared Function ToLiteral(ByVal prmValue As Object) As String
        If prmValue Is Nothing OrElse TypeOf prmValue Is DBNull Then
            Return "NULL"
        End If
        ' Enums report the type code of their underlying integer type, so they land in the numeric
        ' case and are written as their number, not their name.
        Select Case Type.GetTypeCode(prmValue.GetType())
            Case TypeCode.Boolean
                Return If(CBool(prmValue), "1", "0")
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                 TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                If TypeOf prmValue Is [Enum] Then
                    Return Convert.ToInt64(prmValue).ToString(Globalization.CultureInfo.InvariantCulture)
                End If
                ' Invariant culture keeps a period as the decimal separator, so 1.5 is written 1.5
                ' whatever the current culture.
                Return Convert.ToString(prmValue, Globalization.CultureInfo.InvariantCulture)
            Case TypeCode.DateTime
                ' Only the date part is kept, so any time of day is dropped.
                Return "'" & CDate(prmValue).ToString("yyyyMMdd") & "'"
        End Select
        Dim text As String = prmValue.ToString()
        ' A string counts as already a literal when it is wrapped in quotes and every inner quote
        ' is doubled. For 'O''Brien' the inner O''Brien has no quote left once its '' pairs are
        ' removed, so the string is returned unchanged.
        If text.Length >= 2 AndAlso text.StartsWith("'") AndAlso text.EndsWith("'") _
            AndAlso Not text.Substring(1, text.Length - 2).Replace("''", String.Empty).Contains("'") Then
            Return text
        End If
        ' Anything else is quoted with its inner quotes doubled. 'a'b' keeps a lone inner quote,
        ' so it becomes '''a''b''', and a single ' becomes ''''.
        Return "'" & text.Replace("'", "''") & "'"
    End Function

End Class
