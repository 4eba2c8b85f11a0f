' Holds the font, alignment, editing and numeric-range settings for a Spread grid cell, starting
' from the defaults given on each property. An instance can also be built as a copy of another
' one.
Imports System.Drawing
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>
''' セルの属性
''' </summary>
''' <remarks>
''' 作成日　2021.01.04
''' </remarks>
Public Class ComCellDefine
    Public Property FontName As String = "ＭＳ ゴシック"
    Public Property FontSize As Single = 10
    Public Property FontStyle As FontStyle = FontStyle.Regular
    Public Property HorizontalAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Left
    Public Property VerticalAlignment As CellVerticalAlignment = CellVerticalAlignment.Center
    Public Property TextOrienttation As TextOrientation = TextOrientation.TextHorizontal
    Public Property ImeMode As Windows.Forms.ImeMode = Windows.Forms.ImeMode.Disable

    Public Property Multiline As Boolean = False
    Public Property Wordwrap As Boolean = False
    Public Property Locked As Boolean = False
    Public Property TabStop As Boolean = True
    Public Property Hilight As Boolean = False
    Public Property [Readonly] As Boolean = False
    Public Property MaxLength As Integer = 32767
    ''' <summary>
    ''' Color.Empty is the default for these colors, leaving them unset until assigned.
    ''' </summary>
    Public Property ForeColor As Color = Color.Empty
    Public Property BackColor As Color = Color.Empty
    Public Property DefaultBackColor As Color = Color.Empty
    Public Property FocusPosition As EditorFocusCursorPosition = EditorFocusCursorPosition.ToEnd

    Public Property DecimalPlaces As Integer = 0
    Public Property MaxValue As Decimal = 999999999
    Public Property MinValue As Decimal = -9999999999D

    ''' <summary>
    ''' Keeps every property at its declared default.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' Uses reflection to copy each public property of SRC onto the new instance, so added
    ''' properties are copied without editing this loop; SRC must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal SRC As ComCellDefine)
        For Each pr As System.Reflection.PropertyInfo In Me.GetType().GetProperties
            pr.SetValue(Me, pr.GetValue(SRC))
        Next
    End Sub

End Class
