''' <summary>
''' Holds two enums: EnumExcelSituation (読込, 持出) and 学習のようす (観点, 評定, 合計).
''' </summary>
Public Class IExcel
    Public Enum EnumExcelSituation
        読込
        持出
    End Enum

    Public Enum 学習のようす
        観点
        評定
        合計
    End Enum
End Class
