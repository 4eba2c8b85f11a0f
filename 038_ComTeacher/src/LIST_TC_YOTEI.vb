Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の行事予定（M_YOTEI）と全校の予定（先生ID "ZENKO"）。日付は yyyyMMdd の文字列で引く。
    ''' </summary>
    Public Class LIST_TC_YOTEI
        ''' <summary>
        ''' The teacher's own schedule rows. Reload replaces this list and narrows it to _ClassId
        ''' when that field is set.
        ''' </summary>
        Public Property LIST As List(Of TC_YOTEI) = Nothing
        ''' <summary>
        ''' Whole-school rows, read under the teacher ID C_全校. They are never narrowed by class and
        ''' are used only by FIndZenko.
        ''' </summary>
        Private _ZENKO As List(Of TC_YOTEI) = Nothing
        ''' <summary>
        ''' Set once by the constructor and reused by every later Reload, so the class filter cannot
        ''' change after construction.
        ''' </summary>
        Private _ClassId As String = String.Empty

        ''' <summary>全校の予定の先生ID</summary>
        Friend Const C_全校 As String = "ZENKO"

        ''' <summary>
        ''' Passes an empty class ID, so rows for all of the teacher's classes are kept.
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Me.New(prmDB, prmTeacherId, String.Empty)
        End Sub

        ''' <param name="prmClassId">クラスID（空なら先生の全クラス）</param>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmClassId As String)
            Try
                _ClassId = prmClassId
                Call Reload(prmDB, prmTeacherId)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 先生の予定を読み直す
        ''' </summary>
        Public Sub Reload(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            ' LIST is filtered after it is read. The whole-school list is then read again, so both
            ' lists always come from the same Reload call.
            LIST = SelectList(prmDB, prmTeacherId)
            If Not String.IsNullOrEmpty(_ClassId) Then
                LIST = LIST.FindAll(Function(x) x.ClassId = _ClassId)
            End If
            _ZENKO = SelectList(prmDB, C_全校)
        End Sub

        Private Function SelectList(ByVal prmDB As clsDB, ByVal prmTeacherId As String) As List(Of TC_YOTEI)
            Dim ret As New List(Of TC_YOTEI)
            ' A grade of -1 and a year flag of False mean only the teacher ID narrows the rows.
            ' The rows are sorted by date and then by ClassId, so for a given date FindData
            ' returns the row that sorts first by ClassId.
            Using dt As DataTable = TCDB.SelectTable(prmDB, "M_YOTEI", prmTeacherId, -1, False, "Date, ClassId")
                For Each dr As DataRow In dt.Rows
                    ret.Add(TC_YOTEI.FromRow(dt, dr))
                Next
            End Using
            Return ret
        End Function

        ''' <summary>
        ''' 日付(yyyyMMdd)の予定。ないときはリストにない新しい TC_YOTEI（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmDate As String) As TC_YOTEI
            For Each DAT As TC_YOTEI In LIST
                ' Exact string comparison. The argument must use the same yyyyMMdd form as
                ' datDate, with no separators, or nothing matches.
                If DAT.datDate = prmDate Then
                    Return DAT
                End If
            Next
            Return New TC_YOTEI
        End Function

        ''' <summary>
        ''' 日付の全校の予定
        ''' </summary>
        Public Function FIndZenko(ByVal prmDate As DateTime) As LIST_TC_ZENKO_YOTEI
            ' Formats the DateTime in the same yyyyMMdd form that is stored in datDate, so the
            ' string comparison below lines up.
            Dim strDate As String = prmDate.ToString("yyyyMMdd")
            Return New LIST_TC_ZENKO_YOTEI(_ZENKO.FindAll(Function(x) x.datDate = strDate))
        End Function

    End Class

End Namespace
