' Describes what one sheet column holds and stores it as a comma-separated code in row 1:
' "T,TangenCd,Gengo,KantenCd,Nyujun,Haiten" for a TC_KANTEN score column, or "H,TangenCd,RenNo"
' for a Hojobo column. The two parameterised constructors build the code for writing and Write
' puts it in the cell. Read parses it back into an instance made with the empty constructor.
Option Strict On
Option Explicit On
Imports ComControl

Public Class TokutenDataInfo
    ''' <summary>Sheetタイトル名</summary>
    Public Property SheetName As String = String.Empty
    ''' <summary>Excel上の列NO</summary>
    Public Property Col As Integer = 0

    ''' <summary>0...単元　1...補助簿</summary>
    Public Property Hojobo As Boolean = False
    Public Property TangenCd As String = String.Empty
    Public Property Gengo As Integer = 0
    Public Property KantenCd As Integer = 0
    Public Property Nyujun As Integer = 0
    Public Property Haiten As Integer = 0
    Public Property RenNo As Integer = 0

    Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN, ByVal KAN As ComTeacher.TC_KANTEN)
        Me.TangenCd = TAN.TangenCd
        Me.Gengo = TAN.Gengo
        Me.KantenCd = KAN.KantenCd
        Me.Nyujun = KAN.Nyujun
        Me.Haiten = KAN.Haiten
    End Sub
    ''' <summary>
    ''' For a Hojobo column, Gengo, KantenCd, Nyujun and Haiten stay 0 and are not written.
    ''' </summary>
    Public Sub New(ByVal TAN As ComTeacher.TC_TANGEN, ByVal prmRenNo As Integer)
        Me.Hojobo = True
        Me.TangenCd = TAN.TangenCd
        Me.RenNo = prmRenNo
    End Sub
    Public Sub New()
        '空コンストラクタ
    End Sub


    Public Sub Write(ByVal xls As ComExcel, ByVal intCol As Integer)
        If Me.Hojobo = False Then
            xls.SetValue(1, intCol, String.Join(",", New String() {"T", Me.TangenCd, Me.Gengo.ToString, Me.KantenCd.ToString _
                                                            , Me.Nyujun.ToString, Me.Haiten.ToString}))
        Else
            xls.SetValue(1, intCol, String.Join(",", New String() {"H", Me.TangenCd, Me.RenNo.ToString}))
        End If
    End Sub
    Public Function Read(ByVal xls As ComExcelEx, ByVal intCol As Integer) As Boolean
        Dim data As String = CStr(xls.CellEx(1, intCol))
        If String.IsNullOrEmpty(data) Then
            Return False
        End If
        Dim bara() As String = data.Split(","c)
        ' Any first field other than "T" is read in the "H" layout; missing fields or non-numeric
        ' parts throw from the indexing or from Integer.Parse.
        If bara(0) = "T" Then
            Me.Hojobo = False
            Me.TangenCd = bara(1)
            Me.Gengo = Integer.Parse(bara(2))
            Me.KantenCd = Integer.Parse(bara(3))
            Me.Nyujun = Integer.Parse(bara(4))
            Me.Haiten = Integer.Parse(bara(5))
        Else
            Me.Hojobo = True
            Me.TangenCd = bara(1)
            Me.RenNo = Integer.Parse(bara(2))
        End If

        ' Col is set only when the read succeeds; SheetName is not set here.
        Me.Col = intCol
        Return True
    End Function
End Class
