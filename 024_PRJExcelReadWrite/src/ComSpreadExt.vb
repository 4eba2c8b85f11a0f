Namespace Global.ComControl

    ''' <summary>
    ''' 持出Excel の罫線の種類と背景色（Imports ComControl.ComSpreadExt で読む名前）
    ''' </summary>
    ''' <remarks>
    ''' 値は ExcelCreator の BorderStyle・xlColor の値（xlColor は &amp;H1000000 未満が RGB、それ以上がパレット）。
    ''' この名前を使うのは持出Excel（024）だけなので、ここに置く。
    ''' </remarks>
    Public Class ComSpreadExt

        ''' <summary>罫線の種類</summary>
        Public Enum xlBorderLinestyle As Integer
            ''' <summary>細線</summary>
            SOLID_THIN = AdvanceSoftware.ExcelCreator.BorderStyle.Thin
            ''' <summary>細線（二点鎖線）</summary>
            SOLID_DASH_DOT_DOT_THIN = 11
        End Enum

        ''' <summary>背景色</summary>
        Public Enum xlColor As Integer
            ''' <summary>薄い灰色（１行おきの児童行）</summary>
            DOFF_GRAY = &HF2F2F2
            ''' <summary>薄い緑（点のある児童）</summary>
            xlLightGreen = AdvanceSoftware.ExcelCreator.xlColor.LightGreen
            ''' <summary>灰色（見出し）</summary>
            COL_18_80_GRAY = AdvanceSoftware.ExcelCreator.xlColor.LightGray
        End Enum

    End Class

End Namespace
