' Stores one D_TEICHAKU row per JidoId and SubjectCd, keeps track of which changes have not been
' saved, and writes the row back with generated INSERT, UPDATE or DELETE statements. The setters
' on JD_TEICHAKU set ModFlg whenever a stored value changes. updateD_CRT then uses DelFlg, AddFlg
' and ModFlg to pick a single statement and clears the add and modify flags afterwards. Every
' statement uses the global G_Nendo as part of its key. The other three classes are plain property
' holders with no behaviour of their own.
Option Strict Off
Option Explicit On
Imports ComLib.DB
Imports ComShare.COM
Imports ComShare.GL
Imports ComShare.clsUtil
Imports ComTangen.JD_TANGEN
Imports System.Text


''' <summary>
''' Plain holder whose integers default to -1 and whose strings default to empty; nothing in this
''' class checks or uses these values.
''' </summary>
Public Class JD_TANGEN_KANTEN
    Public Property TeacherId As String = String.Empty
    Public Property Nen As Integer = -1
    Public Property ClassId As String = String.Empty
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property Nyujun As Integer = -1
    Public Property KantenCd As Integer = -1
    Public Property Ketsu As Integer = -1
    Public Property KantenGoukei As Integer = -1
    Public Property Haiten As Integer = -1
    Public Property KantenRitu As Integer = -1
    Public Property KantenHyoka As String = String.Empty
    Public Property HyokaA As Integer = -1
    Public Property HyokaB As Integer = -1

    ''' <summary>
    ''' The Ex properties are Decimal versions of the neighbouring integer values and also start at
    ''' -1.
    ''' </summary>
    Public Property KantenGokeiEx As Decimal = -1.0D
    Public Property HaitenEx As Decimal = -1.0D
    Public Property HyokaAEx As Decimal = -1.0D
    Public Property HyokaBEx As Decimal = -1.0D
End Class

''' <summary>
''' Groups JD_TANGEN_KANTEN rows under one JidoId and SubjectCd; the list starts as Nothing, so a
''' caller must assign a list before adding to it.
''' </summary>
Public Class JD_TANGEN_KANTEN_KEY
    Public Property JidoId As String = String.Empty
    Public Property SubjectCd As Integer = -1
    Public Property L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Nothing
End Class

''' <summary>
''' Same grouping as JD_TANGEN_KANTEN_KEY, but it holds JD_TANGEN rows.
''' </summary>
Public Class JD_TANGEN_KEY
    Public Property JidoId As String = String.Empty
    Public Property SubjectCd As Integer = -1
    Public Property L_JD_TANGEN As List(Of JD_TANGEN) = Nothing
End Class

Public Class JD_TEICHAKU

    Public Property JidoId As String = String.Empty
    Public Property SubjectCd As Integer = -1

    ''' <summary>
    ''' Each backing field uses the same pattern: the setter sets ModFlg only when the new value
    ''' differs, so on a fresh object assigning -1 (the default) does not mark it modified.
    ''' </summary>
    Private _Tokuten1 As Integer = -1
    Public Property Tokuten1 As Integer
        Get
            Return Me._Tokuten1
        End Get
        Set(ByVal value As Integer)
            If value <> Me._Tokuten1 Then
                Me._Tokuten1 = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _Tokuten2 As Integer = -1
    Public Property Tokuten2 As Integer
        Get
            Return Me._Tokuten2
        End Get
        Set(ByVal value As Integer)
            If value <> Me._Tokuten2 Then
                Me._Tokuten2 = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _Ketsu As Integer = -1
    Public Property Ketsu As Integer
        Get
            Return Me._Ketsu
        End Get
        Set(ByVal value As Integer)
            If value <> Me._Ketsu Then
                Me._Ketsu = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _OmoteFlg As Integer = -1
    Public Property OmoteFlg As Integer
        Get
            Return Me._OmoteFlg
        End Get
        Set(ByVal value As Integer)
            If value <> Me._OmoteFlg Then
                Me._OmoteFlg = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _UraFlg As Integer = -1
    Public Property UraFlg As Integer
        Get
            Return Me._UraFlg
        End Get
        Set(ByVal value As Integer)
            If value <> Me._UraFlg Then
                Me._UraFlg = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' AddFlg starts at 1, so a new object is inserted on its first updateD_CRT; code that loads an
    ''' existing row must set AddFlg to 0 or that row would be inserted again.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

    ''' <summary>
    ''' データコピーを行います。"得点、欠、表裏フラグ、DelFlgのコピーを行う"
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_TEICHAKU)
        ' The copy goes through the property setters, so ModFlg becomes 1 if any copied value
        ' differs; DelFlg is assigned directly, and JidoId, SubjectCd and AddFlg are not copied.
        Me.Tokuten1 = prmDAT.Tokuten1
        Me.Tokuten2 = prmDAT.Tokuten2
        Me.Ketsu = prmDAT.Ketsu
        Me.OmoteFlg = prmDAT.OmoteFlg
        Me.UraFlg = prmDAT.UraFlg
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' 得点を元に粗点および達成率を算出する（表の得点、裏の得点を考慮する）
    ''' </summary>
    ''' <param name="intTotal">粗点</param>
    ''' <param name="intTotatsuRitu">達成率</param>
    Public Sub GetTotalAndTotatsuRitu(ByRef intTotal As Integer, ByRef intTotatsuRitu As Integer)
        ' Both outputs start at -1, and every early exit below leaves them at -1.
        intTotal = -1
        intTotatsuRitu = -1

        ' When Ketsu is 1 nothing is computed, whatever the Tokuten values are.
        If Me.Ketsu = 1 Then
            Exit Sub
        ElseIf Me.Tokuten1 = -1 AndAlso Me.Tokuten2 = -1 Then
            Exit Sub
        End If

        Dim intTotal_Work As Integer = 0
        Dim intCnt As Integer = 0
        ' A side counts only if its flag is 1 and its value is not -1, so a side flagged 1 but
        ' still -1 adds nothing to the total.
        If Me.OmoteFlg = 1 AndAlso Me.Tokuten1 <> -1 Then
            intTotal_Work += Me.Tokuten1
            intCnt += 1
        End If
        If Me.UraFlg = 1 AndAlso Me.Tokuten2 <> -1 Then
            intTotal_Work += Me.Tokuten2
            intCnt += 1
        End If

        ' Reached when no side qualifies, for example OmoteFlg 0 and UraFlg 0, or only Tokuten2
        ' set while UraFlg is not 1.
        If intCnt = 0 Then
            Exit Sub
        End If

        intTotal = intTotal_Work
        ' The hundreds cancel, so the result is the average per counted side: Tokuten1 7 and
        ' Tokuten2 8 with both flags 1 give total 15, count 2 and 1500 / 200 = 7.5, which is
        ' passed to ToRoundDown with 0.
        intTotatsuRitu = ComShare.clsUtil.ToRoundDown(((intTotal_Work * 100) / (intCnt * 100)), 0)

    End Sub


    ''' <summary>
    ''' Delete has priority over insert, and insert has priority over update, so a new object with
    ''' DelFlg 1 runs a DELETE and is never inserted.
    ''' </summary>
    Public Sub updateD_CRT(ByVal prmDB As clsDB)

        Try

            If Me.DelFlg = 1 Then
                DeleteData(prmDB)
            Else
                If Me.AddFlg = 1 Then
                    InsertData(prmDB)
                Else
                    If Me.ModFlg = 1 Then
                        UpdateData(prmDB)
                    End If
                End If
            End If

            ' The flags are cleared even when no statement ran; DelFlg is not cleared, so calling
            ' again repeats the DELETE. If Execute throws, these lines are skipped and the flags
            ' stay set.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The column list and the VALUES list must stay in the same order; Nendo comes from G_Nendo
    ''' and not from this object.
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As clsDB)
        Try
            Dim sb As New StringBuilder

            sb.AppendLine(" INSERT INTO D_TEICHAKU ( ")
            sb.AppendLine("      JidoId")
            sb.AppendLine("     ,Nendo")
            sb.AppendLine("     ,SubjectCd")
            sb.AppendLine("     ,Tokuten1")
            sb.AppendLine("     ,Tokuten2")
            sb.AppendLine("     ,Ketsu")
            sb.AppendLine("     ,OmoteFlg")
            sb.AppendLine("     ,UraFlg")
            sb.AppendLine(" ) VALUES ( ")
            ' Each value is added to the SQL text as whatever the clsUtil conversion helper
            ' returns.
            sb.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Tokuten1.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Tokuten2.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.OmoteFlg.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.UraFlg.ToString))
            sb.AppendLine(" ) ")

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Only the five tracked values are written; the key columns JidoId, Nendo and SubjectCd appear
    ''' only in the WHERE clause.
    ''' </summary>
    Private Sub UpdateData(ByVal prmDB As clsDB)
        Try
            Dim sb As New StringBuilder

            sb.AppendLine(" UPDATE D_TEICHAKU SET ")
            sb.AppendLine("      Tokuten1 = " & clsUtil.gfncNullCnvInt(Me.Tokuten1.ToString))
            sb.AppendLine("     ,Tokuten2 = " & clsUtil.gfncNullCnvInt(Me.Tokuten2.ToString))
            sb.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sb.AppendLine("     ,OmoteFlg = " & clsUtil.gfncNullCnvInt(Me.OmoteFlg.ToString))
            sb.AppendLine("     ,UraFlg = " & clsUtil.gfncNullCnvInt(Me.UraFlg.ToString))
            sb.AppendLine(" WHERE ")
            ' The constant 0 = 0 condition lets every real condition begin with AND.
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Deletes using the same three-column key as UpdateData, so all rows for this JidoId,
    ''' SubjectCd and the current G_Nendo are removed.
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As clsDB)
        Try
            Dim sb As New StringBuilder

            sb.AppendLine(" DELETE FROM D_TEICHAKU ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
