' Disposes the designer's component container only on an explicit dispose and when it exists, then
' calls the base Dispose from a Finally block, so base cleanup still runs if releasing the
' container throws.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_Ikkatsu
    Inherits ComControl.ComHimaFormC

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'Excel用
    '共通帳票のファイル名

    '****************************
    'セルの位置
    '****************************

    'スプレッド用

End Class
