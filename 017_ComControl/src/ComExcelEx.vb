' Wraps the XlsxCreator base class with helpers that write cells by address through the base
' Cell(address).Value. String inputs are turned into Integer, Decimal or Double values before
' being stored. Cells can also be reached by row and column number, or by row number and column
' letters.
Option Explicit On
Public Class ComExcelEx
  Inherits AdvanceSoftware.ExcelCreator.Xlsx.XlsxCreator

  Public Event UpdateWorkbook(ByVal xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams As Object())

  Public Property AppParams As Object() = Nothing

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub New(ByVal components As System.ComponentModel.IContainer)
    MyBase.New(components)
  End Sub

  Public Overloads Sub OpenBook(ByVal strFileName As String, ByVal strOverlay As String)
    MyBase.OpenBook(strFileName, strOverlay)
  End Sub

  Public Overloads Sub CloseBook(ByVal blnMode As Boolean)
    MyBase.CloseBook(blnMode)
  End Sub

  ''' <summary>
  ''' Calls the same base CloseBook(blnMode) as the CloseBook overload above.
  ''' </summary>
  Public Sub CloseBookSyoshiki(ByVal blnMode As Boolean)
    MyBase.CloseBook(blnMode)
  End Sub

  '= 数字をセット(Integer型)
  Public Sub SetNumValueInt(ByVal Address As String, ByVal Value As String)
    ' IsNumeric also accepts decimals, which CInt rounds: "2.5" is stored as 2. A numeric string
    ' beyond Integer range throws OverflowException.
    If IsNumeric(Value) Then
      Cell(Address).Value = CInt(Value)
    Else
      Cell(Address).Value = Value
    End If
  End Sub

  '= 数字をセット(Decimal型)
  Public Sub SetNumValueDec(ByVal Address As String, ByVal Value As String)
    If IsNumeric(Value) Then
      Cell(Address).Value = CDec(Value)
    Else
      Cell(Address).Value = Value
    End If
  End Sub

  ''' <summary>
  ''' Being the default property, book("A1") = x writes through this setter.
  ''' </summary>
  Default Public WriteOnly Property IntValue(ByVal Address As String) As Object
    Set(value As Object)
      If value Is Nothing Then
        Cell(Address).Value = String.Empty
        Exit Property
      End If

      If TypeOf value Is String Then
        Dim str As String = CStr(value)
        If IsNumeric(str) Then
          Dim intValue As Integer
          If Integer.TryParse(CStr(value), intValue) Then
            ' -1 is treated as blank: "-1" writes an empty string and "3" writes 3. "2.5" fails
            ' TryParse, so it reaches CDbl and is stored as 2.5.
            If intValue <> -1 Then
              Cell(Address).Value = intValue
            Else
              Cell(Address).Value = String.Empty
            End If
          Else
            Cell(Address).Value = CDbl(str)
          End If
        Else
          Cell(Address).Value = str
        End If
      Else
        ' Non-string values, including an Integer -1, are written unchanged.
        Cell(Address).Value = value
      End If

    End Set
  End Property
  Public Sub SetHyokaColor(ByVal Address As String)
    Dim val = Cell(Address).Value
    ' Any value other than "A" or "B", including an empty cell, falls through to the C colour.
    If val = "A" Then
      Cell(Address).Attr.FontColor = ComShare.CS.clsCst.Color_評価A
    ElseIf val = "B" Then
      Cell(Address).Attr.FontColor = ComShare.CS.clsCst.Color_評価B
    Else
      Cell(Address).Attr.FontColor = ComShare.CS.clsCst.Color_評価C
    End If
  End Sub

  ' 行（int)，列（int)
  Public Property CellEx(ByVal intRow As Integer, ByVal intCol As Integer) As Object
    Get
      Return Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Value
    End Get
    Set(ByVal value As Object)
      Me.Cell(ComShare.clsUtil.ExlR1C1ToA1(intRow, intCol)).Value = value
    End Set
  End Property

  ' 行（int)，列（String)
  Public Property CellEx(ByVal intRow As Integer, ByVal strCol As String) As Object
    Get
      ' Builds the address by concatenation, so row 3 with column "B" gives "B3".
      Return Me.Cell(strCol & intRow.ToString).Value
    End Get
    Set(ByVal value As Object)
      Me.Cell(strCol & intRow.ToString).Value = value
    End Set
  End Property

End Class
