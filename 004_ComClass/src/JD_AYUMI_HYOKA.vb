''' <summary>
''' Tracks one evaluation row of table D_AYUMI_HYOKA in memory and writes it back through
''' updateD_AYUMI_HYOKA, which chooses one SQL statement from three flags. AddFlg starts at 1, so a
''' fresh object inserts on its first save. The Hyoka and KakuteiFlg setters raise ModFlg only on a
''' real change, and DelFlg set to 1 outranks both. The year column Nendo is not a member; it is
''' read from ComShare.GL.clsGlobal.G_Nendo at each write, so that global must hold the right year
''' before saving. PKantenCd and CKantenCd are stored in the KantenCd and RyoikiCd columns.
''' </summary>
Public Class JD_AYUMI_HYOKA
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property PKantenCd As Integer = -1
    Public Property CKantenCd As Integer = -1

    Public Property KantenCd() As Integer
        Get
            If Me.PKantenCd = -1 Then
                Return -1
            Else
                Return ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd)
            End If
        End Get
        Set(value As Integer)
            If value <> ComShare.clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd) Then
                Me.PKantenCd = ComShare.clsUtil.GetPKanten(value)
                Me.CKantenCd = ComShare.clsUtil.GetCKanten(value)
            End If
        End Set
    End Property


    Private _Hyoka As String = String.Empty
    Public Property Hyoka() As String
        Get
            Return Me._Hyoka
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing as equal to an empty string, so setting Nothing
            ' over an empty Hyoka neither stores it nor raises ModFlg.
            If value <> Me._Hyoka Then
                Me._Hyoka = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _KakuteiFlg As Integer = -1
    Public Property KakuteiFlg() As Integer
        Get
            Return Me._KakuteiFlg
        End Get
        Set(value As Integer)
            If value <> Me._KakuteiFlg Then
                Me._KakuteiFlg = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Code that loads an existing row has to set this to 0; otherwise the next save tries to
    ''' insert the row again.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

    ''' <summary>
    ''' Copies the editable values through the setters, so ModFlg rises only for values that differ
    ''' from this object's. Key fields are not copied, and DelFlg is assigned directly.
    ''' </summary>
    Public Sub CopyProperty(prmDAT As JD_AYUMI_HYOKA)
        Me.Hyoka = prmDAT.Hyoka
        Me.KakuteiFlg = prmDAT.KakuteiFlg
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' Example: a new object with Hyoka set to "A" has AddFlg 1 and ModFlg 1, so INSERT runs and
    ''' both flags become 0. A later change to "B" sets ModFlg to 1, and the next call runs UPDATE.
    ''' </summary>
    Public Sub updateD_AYUMI_HYOKA(prmDB As ComLib.DB.clsDB)
        Try
            If Me.DelFlg = 1 Then
                Call Me.DeleteData(prmDB)
            ElseIf Me.AddFlg = 1 Then
                Call Me.InsertData(prmDB)
            ElseIf Me.ModFlg = 1 Then
                Call Me.UpdateData(prmDB)
            End If
            ' Reached only when no exception occurred, so a failed statement keeps its flags and a
            ' retry repeats it. DelFlg is never cleared, so once it is 1 every later call issues
            ' DELETE again.
            Me.AddFlg = 0
            Me.ModFlg = 0
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub InsertData(prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder
            sql.AppendLine(" INSERT INTO D_AYUMI_HYOKA ( ")
            sql.AppendLine("      JidoId")
            sql.AppendLine("     ,Nendo")
            sql.AppendLine("     ,Gaki")
            sql.AppendLine("     ,SubjectCd")
            sql.AppendLine("     ,KantenCd")
            sql.AppendLine("     ,RyoikiCd")
            sql.AppendLine("     ,Hyoka")
            sql.AppendLine("     ,KakuteiFlg")
            sql.AppendLine(" ) VALUES ( ")
            sql.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            ' PKantenCd fills the KantenCd column and CKantenCd fills RyoikiCd. UPDATE and DELETE
            ' match on the same pairing.
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Hyoka))
            sql.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))
            sql.AppendLine(" ) ")
            prmDB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Changes only Hyoka and KakuteiFlg. The row is found by JidoId, the global year, Gaki,
    ''' SubjectCd and the two Kanten parts, so those must still hold the values the row was saved
    ''' with.
    ''' </summary>
    Private Sub UpdateData(prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder
            sql.AppendLine(" UPDATE D_AYUMI_HYOKA SET ")
            sql.AppendLine("      Hyoka = " & ComShare.clsUtil.gfncNullCnvStr(Me.Hyoka))
            sql.AppendLine("     ,KakuteiFlg = " & ComShare.clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))

            sql.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every key condition that follows start with AND.
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     KantenCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     RyoikiCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))

            prmDB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Matches on the same six columns as UpdateData, so a changed key property makes the statement
    ''' miss the stored row.
    ''' </summary>
    Private Sub DeleteData(prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder
            sql.AppendLine(" DELETE FROM D_AYUMI_HYOKA ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     KantenCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     RyoikiCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))

            prmDB.Execute(sql.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
