''' <summary>
''' 成績診断シート【観点別】の年間チャート
''' </summary>
''' <remarks>
''' F_CHARTSINDAN が項目として宣言するだけで、メンバーは使われていません。
''' 画面・帳票のグラフは BarGraph・TaidoGraph の画像で描いています。
''' </remarks>
Public Class KantenNenkanChart
End Class
