''' <summary>
''' クラス別成績一覧表（2020年度から）。観点は GetKantenList のものになるが、印刷データの形は
''' 2019年度までと同じなので、同じ様式で印刷する。
''' </summary>
Public Class R_ClassSeiseki2020
    Inherits R_ClassSeiseki

End Class
