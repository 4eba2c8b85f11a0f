' Encodes a column's key (TangenCd, KantenCd, RenNo) as comma-joined text in row 1 of a worksheet
' column, and parses it back on reading. The constructors fill the key from a TC_TANGEN, with or
' without a TC_TANGEN_HOJO. Without one, KantenCd and RenNo stay 0.
Option Strict On
Option Explicit On
Imports ComLib
Imports ComShare
Imports ComClass
Imports TaldeLix

Public Class HojoboDataInfo
  Public Property SheetName As String
  Public Property Col As Integer = 0
  Public Property TangenCd As String = String.Empty
  Public Property KantenCd As Integer = 0
  Public Property RenNo As Integer = 0
  Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN, ByVal HOJ As ComTeacher.TC_TANGEN_HOJO)
    Me.TangenCd = TAN.TangenCd
    Me.KantenCd = HOJ.KantenCd
    Me.RenNo = HOJ.RenNo
  End Sub
  Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN)
    Me.TangenCd = TAN.TangenCd
    Me.KantenCd = 0
    Me.RenNo = 0
  End Sub
  Public Sub New()

  End Sub
  Public Sub Write(ByVal xls As ComControl.ComExcel, ByVal intCol As Integer)
    With xls
      ' For example TangenCd "X", KantenCd 2 and RenNo 1 give "X,2,1". Read splits on the same
      ' comma, so a TangenCd containing a comma would shift the parts.
      .SetValue(1, intCol, String.Join(",", {Me.TangenCd, Me.KantenCd.ToString, Me.RenNo.ToString}))
    End With
  End Sub
  Public Function Read(ByVal xls As ComControl.ComExcelEx, ByVal intCol As Integer) As Boolean
    With xls
      Dim Str As String
      Dim spl() As String

      Str = CStr(.CellEx(1, intCol))
      ' An empty key cell returns False and changes no property, Col included.
      If String.IsNullOrEmpty(Str) = True Then
        Return False
      Else
        spl = Str.Split(CChar(","))
        Me.TangenCd = spl(0)
        ' Integer.Parse throws on non-numeric parts, and text with fewer than three parts makes
        ' the index throw.
        Me.KantenCd = Integer.Parse(spl(1))
        Me.RenNo = Integer.Parse(spl(2))
        Me.Col = intCol
      End If
    End With
    Return True
  End Function
End Class
