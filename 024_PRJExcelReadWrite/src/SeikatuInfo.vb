''' <summary>
''' Describes one column of the table: its kind, index, merged-cell span, sequence number and item
''' name. 空 shares value 1 with 合計, so comparisons cannot tell those two apart.
''' </summary>
Public Class SeikatuInfo

    ''' <summary>
    ''' 生活の様子欄タイプ
    ''' </summary>
    Public Enum Enum生活のようす
        評価 = 0
        合計 = 1

        '呼び出し側が使う名前（同じ値）
        空 = 合計
    End Enum

    ''' <summary>欄のタイプ（評価、合計）</summary>
    Public Property ColType() As Enum生活のようす = Enum生活のようす.評価
    ''' <summary>列INDEX</summary>
    Public Property ColIndex As Integer = 0
    ''' <summary>結合セル数</summary>
    Public Property ColSpan As Integer = 0
    ''' <summary>連番</summary>
    Public Property RenNo As Integer = 0
    ''' <summary>項目名</summary>
    Public Property KomokuNm As String = String.Empty


End Class
