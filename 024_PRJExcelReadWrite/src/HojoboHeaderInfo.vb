' Header of sheet kind "D02" that adds SubjectCd, TestCd and TangenCd to the base header.
' GetHeaderInfo passes them to the base in that order, and ReadHeader takes them back from the
' base's list at positions 0, 1 and 2.
Option Strict On
Option Explicit On
Imports ComLib
Imports ComShare
Imports ComClass
Imports TaldeLix
Public Class HojoboHeaderInfo
  Inherits HeaderBaseInfo

  Public Property SubjectCd As Integer
  Public Property TestCd As String
  Public Property TangenCd As String

  Public Sub New(ByVal CL As ComClass.CL, ByVal prmGaki As Integer)
    MyBase.New("D02", CL, prmGaki)
  End Sub

  ''' <summary>
  ''' The parameterless constructor leaves the properties unset until ReadHeader fills them.
  ''' </summary>
  Public Sub New()

  End Sub

  Public Overloads Function GetHeaderInfo() As List(Of String)
    Dim Ret As List(Of String)
    Ret = MyBase.GetHeaderInfo(New Object() {Me.SubjectCd, Me.TestCd, Me.TangenCd})
    Return Ret
  End Function

  Public Sub ReadHeader(ByVal xls As ComControl.ComExcelEx)
    Dim lst As List(Of String) = MyBase.ReadHeader(xls)
    Me.SubjectCd = Integer.Parse(lst(0))
    Me.TestCd = lst(1)
    Me.TangenCd = lst(2)
  End Sub
End Class
