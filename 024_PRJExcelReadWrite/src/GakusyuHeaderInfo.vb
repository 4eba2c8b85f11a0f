''' <summary>
''' Header info for "D03" sheets that extends HeaderBaseInfo with its own properties. GetHeaderInfo
''' passes SyosikiMei, Nenkan, HyokaDankai and HyoteiDankai to the base method. ReadHeader takes
''' them back from the base's column list in that order, parsing col(1) to col(3) with
''' Integer.Parse, which throws on non-numeric text. Neither method touches the other properties.
''' </summary>
Public Class GakusyuHeaderInfo
    Inherits HeaderBaseInfo


#Region "Characteristic"
    Public Property SyosikiMei As String
    Public Property Nenkan As Integer
    Public Property HyokaDankai As Integer
    Public Property HyoteiDankai As Integer
    Public Property HyokaHyoteiDankai As Integer
    Public Property HyoteiUmu As Boolean = False
    Public Property LastSumRow As Integer
    Public Property LastKanten As Integer
#End Region

#Region "Method"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal CL As ComClass.CL, ByVal prmGaki As Integer)
        MyBase.New("D03", CL, prmGaki)
    End Sub

    Public Function GetHeaderInfo() As List(Of String)
        Return MyBase.GetHeaderInfo(
            SyosikiMei,
            Nenkan,
            HyokaDankai,
            HyoteiDankai)
    End Function

    Public Sub ReadHeader(ByVal xls As ComControl.ComExcelEx)
        Dim col As List(Of String) = MyBase.ReadHeader(xls)

        SyosikiMei = col(0)
        Nenkan = Integer.Parse(col(1))
        HyokaDankai = Integer.Parse(col(2))
        HyoteiDankai = Integer.Parse(col(3))
    End Sub
#End Region

End Class
