''' <summary>
''' The last teacher who logged in on each machine (M_MACHINE), read once at construction.
''' Rows read here have AddFlg 0, so SY_MACHINE.updateM_MACHINE updates them; the new SY_MACHINE
''' that FindData gives for an unknown machine keeps AddFlg 1 and is inserted.
''' </summary>
Public Class LIST_SY_MACHINE

#Region "プロパティ"
    ''' <summary>
    ''' The constructor loads every M_MACHINE row once through SelectList and SelectData, and
    ''' nothing reloads it, so the list shows the table as it was then. FindData stores the wanted
    ''' MachineId in _FindStructure and passes Find to List.FindAll, which compares each entry
    ''' against that stored key.
    ''' </summary>
    Public Property LIST() As List(Of SY_MACHINE) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
#End Region

#Region "構造体"
    Private Structure FindStructure
        Dim MachineId As String
    End Structure
    ''' <summary>
    ''' This is the search key shared between FindData and Find. It must be set before FindAll runs,
    ''' because Find takes no key of its own.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing
#End Region

#Region "コンストラクタ"
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リスト取得処理"
    Private Sub SelectList()
        Try
            LIST = New List(Of SY_MACHINE)

            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    Dim Work As New SY_MACHINE
                    Work.MachineId = DR("MachineId").ToString()
                    ' A null TeacherId in the table becomes an empty string here.
                    Work.TeacherId = DR("TeacherId").ToString()
                    ' 登録済み
                    Work.AddFlg = 0
                    LIST.Add(Work)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim DT As DataTable = Nothing
            Dim Cmd As New Text.StringBuilder

            Cmd.AppendLine(" SELECT ")
            Cmd.AppendLine("      MachineId ")
            Cmd.AppendLine("     ,TeacherId ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      M_MACHINE ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      MachineId ")

            DT = _DB.Fill(Cmd.ToString)

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "FindData"
    Public Function FindData(ByVal prmMachineId As String) As SY_MACHINE
        Try
            _FindStructure.MachineId = prmMachineId

            Dim w_findList As List(Of SY_MACHINE)
            w_findList = LIST.FindAll(AddressOf Find)

            If (w_findList.Count = 0) Then
                ' The new entry is not added to LIST, so asking again for the same unknown machine
                ' returns another new SY_MACHINE.
                Return New SY_MACHINE
            Else
                ' The whole list is scanned and only the first match, in MachineId order, is
                ' returned.
                Return w_findList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As SY_MACHINE) As Boolean
        Try
            ' VB string equality treats Nothing and an empty string as equal.
            If (x.MachineId = _FindStructure.MachineId) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

End Class
