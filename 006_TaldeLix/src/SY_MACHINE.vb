''' <summary>
''' Saves one M_MACHINE row that links a MachineId to a TeacherId. Callers set both properties and
''' call updateM_MACHINE, which uses AddFlg to choose an INSERT or an UPDATE and runs it through the
''' given clsDB. AddFlg starts at 1, so the first save on an object inserts and each later save
''' updates. Values pass through ComShare.clsUtil.gfncNullCnvStr before they are spliced into the
''' SQL text.
''' </summary>
Public Class SY_MACHINE

#Region "＜プロパティー＞"

    ' PKey
    Public Property MachineId() As String = String.Empty

    ' メンバ変数
    Public Property TeacherId() As String = String.Empty

    ''' <summary>
    ''' 追加フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AddFlg() As Integer = 1

#End Region

    ''' <summary>
    ''' Update M_MACHINE テーブル
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub updateM_MACHINE(ByVal prmDB As ComLib.DB.clsDB)

        Try
            ' AddFlg is not checked against the table. An object built for an existing row needs
            ' AddFlg set to 0 before this call, otherwise an INSERT is issued.
            If AddFlg = 1 Then
                Me.InsertData(prmDB)
            Else

                Me.UpdateData(prmDB)
            End If

            ' Reached only when the statement ran without throwing, so a failed save leaves AddFlg
            ' unchanged and a retry takes the same branch.
            AddFlg = 0
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' INSERT M_MACHINE テーブル
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            ' SQL文作成
            Dim strSQL As New System.Text.StringBuilder

            With strSQL
                .AppendLine(" INSERT INTO M_MACHINE ( ")
                .AppendLine("      MachineId")
                .AppendLine("     ,TeacherId")
                .AppendLine(" ) VALUES ( ")
                .AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.MachineId))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.TeacherId))
                .AppendLine(" ) ")
            End With

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' UPDATE M_MACHINE テーブル
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            ' SQL文作成
            Dim strSQL As New System.Text.StringBuilder

            With strSQL
                .AppendLine(" UPDATE M_MACHINE SET ")
                .AppendLine("      TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(Me.TeacherId))
                .AppendLine(" WHERE ")
                ' 0 = 0 is always true and lets every real condition begin with AND. The row is
                ' matched on MachineId alone.
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     MachineId = " & ComShare.clsUtil.gfncNullCnvStr(Me.MachineId))
            End With

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
