''' <summary>
''' Describes one period slot for a teacher, year, class and child: its Monday value, period number,
''' name, length in minutes and a deletion flag.
''' </summary>
Public Class JD_SYUUAN_KOMA

    Public Property TeacherId As String = String.Empty      '教師ID
    Public Property Nendo As Integer = -1                   '年度
    Public Property ClassId As String = String.Empty        '組ID
    Public Property JidoId As String = String.Empty         '児童ID
    Public Property Monday As String = String.Empty         '月曜日
    Public Property YojitsuKbn As Integer = 0               '予日区分
    Public Property Time As Integer = -1                    '時限
    Public Property Name As String = String.Empty           'コマ名
    Public Property Minutes As Integer = -1                 '時間
    Public Property DelFlg As Integer = 0                   '削除フラグ

    ''' <summary>
    ''' Returning Name makes the object show its slot name wherever it is converted to text.
    ''' </summary>
    Public Overrides Function ToString() As String
        'このオブジェクトを表す文字列を返します
        Return Name
    End Function

End Class
