''' <summary>
''' The teachers offered at login, read from M_SENSEI and split by TeacherKbn into LIST_ALL
''' (全校成績), LIST_TAN (学級担任) and LIST_SENKA (専科). A class teacher carries the grade,
''' class and ClassId of the first class he holds this year (G_Nendo); one entry per teacher.
''' </summary>
Public Class LIST_SY_LOGIN

#Region "プロパティ"
    ''' <summary>
    ''' The constructor and Reload both run SelectList. SelectList first replaces the three lists
    ''' with new empty ones, then fills them in TeacherId order from the joined query in SelectData.
    ''' A caller holding a list from before a reload keeps that old list. If the query throws, the
    ''' properties are left as the new empty lists.
    ''' </summary>
    Public Property LIST_ALL() As List(Of SY_LOGIN) = Nothing
    Public Property LIST_TAN() As List(Of SY_LOGIN) = Nothing
    Public Property LIST_SENKA() As List(Of SY_LOGIN) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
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

#Region "再取得"
    ''' <summary>
    ''' 最新の先生情報を読み直す（接続済みの DB から）
    ''' </summary>
    Public Sub Reload()
        Try
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リスト取得処理"
    Private Sub SelectList()
        Try
            LIST_ALL = New List(Of SY_LOGIN)
            LIST_TAN = New List(Of SY_LOGIN)
            LIST_SENKA = New List(Of SY_LOGIN)

            ' Holds the previous row's TeacherId. Skipping a match keeps one entry per teacher
            ' only because SelectData orders by TeacherId, which keeps each teacher's rows
            ' together.
            Dim w_TeacherId As String = Nothing
            Using DT As DataTable = SelectData()
                For Each DR As DataRow In DT.Rows
                    ' 先生の最初のクラスだけを使う
                    If DR("TeacherId").ToString() = w_TeacherId Then Continue For
                    ' This is set before the kind check, so a teacher whose TeacherKbn matches no
                    ' case lands in no list.
                    w_TeacherId = DR("TeacherId").ToString()

                    Dim Work As New SY_LOGIN
                    Work.TeacherId = DR("TeacherId").ToString()
                    Work.TeacherNm = DR("TeacherNm").ToString()
                    Work.TeacherKbn = ComShare.clsUtil.gfncNullDefInt(DR("TeacherKbn").ToString())
                    Work.Nen = ComShare.clsUtil.gfncNullDefInt(DR("Nen").ToString())
                    ' For a teacher with no matching class the LEFT JOIN gives nulls, and
                    ' DBNull.ToString returns an empty string for Kumi and ClassId.
                    Work.Kumi = DR("Kumi").ToString()
                    Work.SubjectCd = ComShare.clsUtil.gfncNullDefInt(DR("SubjectCd").ToString())
                    Work.ClassId = DR("ClassId").ToString()

                    Select Case Work.TeacherKbn
                        Case ComShare.CS.clsCst.先生区分.学級担任
                            LIST_TAN.Add(Work)
                        Case ComShare.CS.clsCst.先生区分.専科
                            LIST_SENKA.Add(Work)
                        Case ComShare.CS.clsCst.先生区分.全校成績
                            LIST_ALL.Add(Work)
                    End Select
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
            Cmd.AppendLine("      A.TeacherId ")
            Cmd.AppendLine("     ,A.TeacherNm ")
            Cmd.AppendLine("     ,A.TeacherKbn ")
            Cmd.AppendLine("     ,B.Nen ")
            Cmd.AppendLine("     ,B.Kumi ")
            Cmd.AppendLine("     ,B.SubjectCd ")
            Cmd.AppendLine("     ,B.ClassId ")
            Cmd.AppendLine(" FROM ")
            Cmd.AppendLine("      M_SENSEI A ")
            Cmd.AppendLine(" LEFT JOIN ")
            Cmd.AppendLine("      M_CLASS B ")
            Cmd.AppendLine(" ON ")
            ' The year and kind filters sit in ON, not WHERE, so a teacher without a class-teacher
            ' class this year still gives one row.
            Cmd.AppendLine("      B.TeacherId = A.TeacherId ")
            Cmd.AppendLine(" AND ")
            Cmd.AppendLine("      B.Nendo = ? ")
            Cmd.AppendLine(" AND ")
            Cmd.AppendLine("      B.ClassKbn = ? ")
            Cmd.AppendLine(" ORDER BY ")
            Cmd.AppendLine("      A.TeacherId ")
            ' Classes run by Nen then ClassNo, so the kept row is the lowest grade: a teacher with
            ' classes in grades 3 and 2 gets Nen 2.
            Cmd.AppendLine("     ,B.Nen ")
            Cmd.AppendLine("     ,B.ClassNo ")

            ' The ? markers fill in order: G_Nendo goes to B.Nendo, then the class-teacher kind,
            ' as an Integer, goes to B.ClassKbn.
            DT = _DB.FillParams(Cmd.ToString, ComShare.GL.clsGlobal.G_Nendo, CInt(ComShare.CS.clsCst.クラス区分.学級担任))

            SelectData = DT
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

End Class
