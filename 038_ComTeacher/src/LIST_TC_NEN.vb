Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が受け持つ学年の一覧。今年度の担任クラス(M_CLASS)と専科の担当(M_SENKA_TANTO)の学年を
    ''' 重複なく学年順に持つ。
    ''' </summary>
    Public Class LIST_TC_NEN
        Public Property LIST As List(Of TC_NEN) = Nothing

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                ' Created before the query, so an empty result leaves an empty list, not Nothing.
                LIST = New List(Of TC_NEN)

                Dim SQL As New System.Text.StringBuilder
                SQL.AppendLine(" SELECT Nen FROM M_CLASS WHERE TeacherId = ? AND Nendo = ? ")
                SQL.AppendLine(" UNION ")
                SQL.AppendLine(" SELECT Nen FROM M_SENKA_TANTO WHERE TeacherId = ? ")
                SQL.AppendLine(" ORDER BY Nen ")

                ' The three arguments fill the ? placeholders in order: teacher and year for
                ' M_CLASS, then the teacher again for M_SENKA_TANTO, whose SELECT has no year
                ' condition. UNION drops duplicates, so homeroom grade 3 plus specialist grade 3
                ' give one row.
                Using dt As DataTable = prmDB.FillParams(SQL.ToString, prmTeacherId, ComShare.GL.clsGlobal.G_Nendo, prmTeacherId)
                    For Each dr As DataRow In dt.Rows
                        Dim DAT As New TC_NEN
                        clsDB.SetDataValue(DAT, dt, dr)
                        ' Grades of 0 or less from either table are dropped.
                        If DAT.Nen > 0 Then
                            LIST.Add(DAT)
                        End If
                    Next
                End Using
            Catch ex As Exception
                Throw
            End Try
        End Sub

    End Class

End Namespace
