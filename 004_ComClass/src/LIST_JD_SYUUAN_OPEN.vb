' Loads every row of M_SYUUAN_OPEN, sorted by Nen, into this list and keeps the database object
' for Save. IsOpened checks a Nen against the loaded records, DefaultSetting adds closed entries,
' and Save writes the list back to the table.
Imports ComLib
Imports ComShare.GL.clsGlobal

Public Class LIST_JD_SYUUAN_OPEN
    Inherits List(Of JD_SYUUAN_OPEN)

    Public _DB As ComLib.DB.clsDB

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Dim strSQL As New ComLib.StringBuilderEx

        With strSQL
            .AppendLine("SELECT *")
            .AppendLine("FROM")
            .AppendLine("    M_SYUUAN_OPEN")
            .AppendLine("ORDER BY")
            .AppendLine("    Nen")
        End With

        ' SetDataValue copies each row's columns onto a new record.
        Using dt As DataTable = prmDB.Fill(strSQL.ToString)
            For Each dr As DataRow In dt.Rows

                Dim rec As New JD_SYUUAN_OPEN
                ComLib.DB.clsDB.SetDataValue(rec, dt, dr)
                Me.Add(rec)
            Next
        End Using

        _DB = prmDB
    End Sub


    ''' <summary>
    ''' The first record with a matching Nen decides: OpenFlg 1 gives True and any other value gives
    ''' False. No match also gives False.
    ''' </summary>
    Public Function IsOpened(intNen As Integer) As Boolean
        For Each rec As JD_SYUUAN_OPEN In Me
            If rec.Nen = intNen Then
                If rec.OpenFlg = 1 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next

        Return False
    End Function

    Public Sub DefaultSetting()

        ' Adds Nen 1 to 6 with OpenFlg 0, without clearing existing entries.
        For i As Integer = 1 To 6
            Dim rec As New JD_SYUUAN_OPEN

            rec.Nen = i
            rec.OpenFlg = 0

            Me.Add(rec)
        Next

    End Sub

    Public Sub Save()

        '全削除
        _DB.Execute("DELETE FROM M_SYUUAN_OPEN", False)

        For Each rec As JD_SYUUAN_OPEN In Me
            With New SqlSupporter
                .Add("Nendo", G_Nendo, SqlSupporter.Enum種類.通常)
                .Add("Nen", rec.Nen, SqlSupporter.Enum種類.通常)
                .Add("OpenFlg", rec.OpenFlg, SqlSupporter.Enum種類.通常)
                _DB.Execute(.InsertSql("M_SYUUAN_OPEN"), False)
            End With
        Next

    End Sub

End Class
