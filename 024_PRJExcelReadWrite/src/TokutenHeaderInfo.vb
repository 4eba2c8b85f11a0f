' Adds a subject code and a test code to the HeaderBaseInfo header, passing both to the base
' builder and taking them back from the base reader's result.
Option Strict On
Option Explicit On
Imports PRJ_TsutiSakusei
Public Class TokutenHeaderInfo
    Inherits HeaderBaseInfo
    ''' <summary>科目コード</summary>
    Public Property SubjectCd As Integer
    ''' <summary>検定コード</summary>
    Public Property TestCd As String
    Public Sub New(ByVal CL As ComClass.CL, ByVal prmGaki As Integer)
        MyBase.New("D01", CL, prmGaki)

    End Sub
    Public Sub New()
        '空コンストラクタ
    End Sub

    Public Overloads Function GetHeaderInfo() As List(Of String)
        Return MyBase.GetHeaderInfo(SubjectCd, TestCd)
    End Function
    Public Overloads Sub ReadHeader(ByVal xls As ComControl.ComExcelEx)
        Dim rc As List(Of String) = MyBase.ReadHeader(xls)
        ' The values come back in the order GetHeaderInfo passes them, and rc(0) must parse as an
        ' integer.
        Me.SubjectCd = Integer.Parse(rc(0))
        Me.TestCd = rc(1)
    End Sub
End Class
