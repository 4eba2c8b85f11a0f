' Header info for "D04" sheets that hands construction, header listing and header reading to
' HeaderBaseInfo; the columns read back are not stored here.
Imports ComControl
Public Class GaikokugoHeaderInfo
    Inherits HeaderBaseInfo


#Region "Method"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal CL As ComClass.CL, ByVal prmGaki As Integer)
        MyBase.New("D04", CL, prmGaki)
    End Sub

    Public Function GetHeaderInfo() As List(Of String)
        Return MyBase.GetHeaderInfo()
    End Function

    Public Sub ReadHeader(ByVal xls As ComControl.ComExcelEx)
        Dim col As List(Of String) = MyBase.ReadHeader(xls)

    End Sub
#End Region

End Class
