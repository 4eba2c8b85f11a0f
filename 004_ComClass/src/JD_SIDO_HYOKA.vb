Imports ComShare

''' <summary>
''' Holds one evaluation row keyed by JidoId, Gaki, SubjectCd, KantenCd and the year in
''' GL.clsGlobal.G_Nendo. The year is read at each SQL build rather than stored. The three flags
''' decide which statement updateD_SIDO_HYOKA runs.
''' </summary>
Public Class JD_SIDO_HYOKA
    '児童Id
    Public Property JidoId As String = String.Empty
    '学年
    Public Property Gaki As Integer = -1
    '教科コード
    Public Property SubjectCd As Integer = -1
    '観点コード
    Public Property KantenCd As Integer = -1
    '評価
    Private _Hyoka As String = String.Empty
    ''' <summary>
    ''' Writes go through this setter so that a real change marks the row modified.
    ''' </summary>
    Public Property Hyoka() As String
        Get
            Return _Hyoka
        End Get
        Set(ByVal Value As String)
            ' VB string comparison treats Nothing and empty as equal. Assigning Nothing over an
            ' empty value therefore does not set ModFlg.
            If Value <> _Hyoka Then
                _Hyoka = Value
                ModFlg = 1
            End If
        End Set
    End Property
    '追加フラグ
    Public Property AddFlg As Integer = 1
    '変更フラグ
    Public Property ModFlg As Integer = -1
    '削除フラグ
    Public Property DelFlg As Integer = -1

    '新旧コピー用(評価と削除フラグのみ)
    Public Sub CopyProperty(ByVal prmDAT As JD_SIDO_HYOKA)
        ' This goes through the property, not the field, so copying a different value also sets
        ' ModFlg to 1. AddFlg is not copied.
        Hyoka = prmDAT.Hyoka
        DelFlg = prmDAT.DelFlg
    End Sub

    '更新処理
    Public Sub updateD_SIDO_HYOKA(ByVal prmDB As ComLib.DB.clsDB)

        Try

            ' Deletion takes priority. With DelFlg = 1 the row is deleted even when AddFlg or
            ' ModFlg is also 1.
            If DelFlg = 1 Then
                Call DeleteData(prmDB)
            Else
                ' AddFlg defaults to 1, so an object left at its defaults is inserted. Rows
                ' already in the table need AddFlg set to 0 before this call.
                If AddFlg = 1 Then
                    Call InsertData(prmDB)
                ElseIf ModFlg = 1 Then
                    Call UpdateData(prmDB)
                End If
            End If

            'フラグを戻す
            AddFlg = 0
            ' After a successful call, a repeat call does nothing until Hyoka changes. DelFlg is
            ' not cleared, so a repeat call deletes again. If a statement throws, the flags stay
            ' as they were, and a retry repeats the same operation.
            ModFlg = 0

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Builds the INSERT as plain text. Each value is formatted by clsUtil.gfncNullCnvStr or
    ''' clsUtil.gfncNullCnvInt, with the numbers passed as strings.
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)
        Dim SQL As System.Text.StringBuilder
        Try
            SQL = New System.Text.StringBuilder

            SQL.AppendLine(" INSERT INTO D_SIDO_HYOKA ( ")
            SQL.AppendLine("      JidoId")
            SQL.AppendLine("     ,Nendo")
            SQL.AppendLine("     ,Gaki")
            SQL.AppendLine("     ,SubjectCd")
            SQL.AppendLine("     ,KantenCd")
            SQL.AppendLine("     ,Hyoka")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & clsUtil.gfncNullCnvStr(JidoId))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Gaki.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(SubjectCd.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(KantenCd.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Hyoka))
            SQL.AppendLine(" ) ")

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Only Hyoka is changed. If no row matches all five key columns, nothing is updated.
    ''' </summary>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
        Dim SQL As System.Text.StringBuilder
        Try
            SQL = New System.Text.StringBuilder

            SQL.AppendLine(" UPDATE D_SIDO_HYOKA SET ")
            SQL.AppendLine("      Hyoka = " & clsUtil.gfncNullCnvStr(Hyoka))
            SQL.AppendLine(" WHERE ")
            ' This always-true condition lets every key condition below start with AND.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(SubjectCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(KantenCd.ToString))

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same five-column key as UpdateData, so it removes only the row for this student,
    ''' year, grade, subject and kanten.
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)
        Dim SQL As System.Text.StringBuilder
        Try
            SQL = New System.Text.StringBuilder

            SQL.AppendLine(" DELETE FROM D_SIDO_HYOKA ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(SubjectCd.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(KantenCd.ToString))

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
