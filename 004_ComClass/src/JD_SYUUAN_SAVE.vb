''' <summary>
''' 週案保存本文（M_SYUUAN_SAVE / M_SYUUAN_SAVE_JIDO の1行）。
''' </summary>
Public Class JD_SYUUAN_SAVE
    Public Property TeacherId As String = String.Empty      '教師ID
    Public Property Nendo As Integer = -1                   '年度
    Public Property ClassId As String = String.Empty        '組ID
    Public Property JidoId As String = String.Empty         '児童ID
    Public Property Monday As String = String.Empty         '週の月曜日
    Public Property YojitsuKbn As Integer = -1              '予実区分
    Public Property YMemo As String = String.Empty          '予メモ
    Public Property JMemo As String = String.Empty          '実メモ
    Public Property YobiNm As String = String.Empty         '曜日名
    Public Property MemoKbn As Integer = 0                  'メモ区分
    Public Property KakuninFlg As Integer = 0               '確認フラグ
    Public Property OptionFlg As Integer = 0                'オプションフラグ
    Public Property LoadFlg As Integer = 0                  '読込フラグ
End Class
