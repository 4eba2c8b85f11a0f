''' <summary>
''' 成績診断シート【観点別＋単元別】の観点グラフ
''' </summary>
''' <remarks>
''' F_SINDAN が項目として宣言するだけで、メンバーは使われていません。
''' 単元ごとの観点のグラフは BarGraph.CreateImageEx の画像で描いています。
''' </remarks>
Public Class TangenKantenChart
End Class
