' Holds one D_AYUMI_HYOTEI row in memory and writes it back as an INSERT, UPDATE or DELETE, chosen
' from three state flags. JidoId, Gaki and SubjectCd come from properties. Nendo is read from the
' shared clsGlobal.G_Nendo each time SQL is built, so that value must be set before
' updateD_AYUMI_HYOTEI runs. SQL text is built by concatenating values passed through the clsUtil
' conversion helpers.
Option Explicit On 

Imports DB = ComLib.DB
Imports DateTimeFormatInfo = System.Globalization.DateTimeFormatInfo
Imports StringBuilder = System.Text.StringBuilder
Imports GL = ComShare.GL
Imports clsUtil = ComShare.clsUtil

''' <summary>
''' D_AYUMI_HYOTEI
''' </summary>
Public Class JD_AYUMI_HYOTEI
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Int32 = -1
    Public Property SubjectCd As Int32 = -1

    ''' <summary>
    ''' Both backing fields start at -1, so a new object holds -1 until a value is assigned.
    ''' </summary>
    Private _Hyotei As Int32 = -1
    Private _KakuteiFlg As Int32 = -1

    Public Property Hyotei As Int32
        Get
            Return _Hyotei
        End Get
        Set(ByVal Value As Int32)
            ' ModFlg is raised only on a real change. Assigning 3 when Hyotei is already 3 leaves
            ' ModFlg as it was.
            If Value <> _Hyotei Then
                _Hyotei = Value
                ModFlg = 1
            End If
        End Set
    End Property
    Public Property KakuteiFlg As Int32
        Get
            Return _KakuteiFlg
        End Get
        Set(ByVal Value As Int32)
            If Value <> _KakuteiFlg Then
                _KakuteiFlg = Value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' AddFlg starts at 1, so a fresh object is inserted on its first save unless the caller sets
    ''' AddFlg to something else first.
    ''' </summary>
    Public Property AddFlg As Int32 = 1
    Public Property ModFlg As Int32 = -1
    Public Property DelFlg As Int32 = -1

    ''' <summary>
    ''' データコピー(評定・確定フラグ・削除フラグ)
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_AYUMI_HYOTEI)

        ' Values go through the property setters, so ModFlg rises only if Hyotei or KakuteiFlg
        ' differ. DelFlg is copied as is.
        Me.Hyotei = prmDAT.Hyotei
        Me.KakuteiFlg = prmDAT.KakuteiFlg
        Me.DelFlg = prmDAT.DelFlg

    End Sub

    ''' <summary>
    ''' D_AYUMI_HYOTEI更新
    ''' </summary>
    Public Sub updateD_AYUMI_HYOTEI(ByVal prmDB As DB.clsDB)
        Try

            ' Delete takes priority over add, and add over modify. With AddFlg = 1 and DelFlg = 1,
            ' only the DELETE runs.
            If DelFlg = 1 Then
                Call DeleteData(prmDB)
            ElseIf AddFlg = 1 Then
                Call InsertData(prmDB)
            ElseIf ModFlg = 1 Then
                Call UpdateData(prmDB)
            End If

            ' Add and Mod are reset even when no branch ran. DelFlg is not reset, so a later call
            ' with DelFlg still 1 issues the DELETE again.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            ' When the SQL fails, the reset above is skipped, so the flags stay set and a retry
            ' attempts the same statement.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_AYUMI_HYOTEI追加
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As DB.clsDB)
        Try

            Dim SQL As New StringBuilder

            SQL.AppendLine(" INSERT INTO D_AYUMI_HYOTEI ( ")

            SQL.AppendLine("      JidoId")
            SQL.AppendLine("     ,Nendo")
            SQL.AppendLine("     ,Gaki")
            SQL.AppendLine("     ,SubjectCd")
            SQL.AppendLine("     ,Hyotei")
            SQL.AppendLine("     ,KakuteiFlg")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Numeric values are turned into strings with ToString before conversion, so -1 goes
            ' into the statement as -1.
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Global.ComShare.GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Hyotei.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))
            SQL.AppendLine(" ) ")

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_AYUMI_HYOTEI変更
    ''' </summary>
    Private Sub UpdateData(ByVal prmDB As DB.clsDB)
        Try

            Dim SQL As New StringBuilder
            SQL.AppendLine(" UPDATE D_AYUMI_HYOTEI SET ")

            ' Only Hyotei and KakuteiFlg are written. The key columns identify the row and are
            ' never changed here.
            SQL.AppendLine("      Hyotei = " & clsUtil.gfncNullCnvInt(Me.Hyotei.ToString))
            SQL.AppendLine("     ,KakuteiFlg = " & clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))
            SQL.AppendLine(" WHERE ")
            ' The constant-true condition lets each key test below start uniformly with AND.
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(Global.ComShare.GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_AYUMI_HYOTEI削除
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As DB.clsDB)
        Try

            Dim SQL As New StringBuilder

            ' The row is matched on the same four columns used by UpdateData: JidoId, Nendo, Gaki
            ' and SubjectCd.
            SQL.AppendLine(" DELETE FROM D_AYUMI_HYOTEI ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(Global.ComShare.GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

            prmDB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
