' Holds one score row of table D_GAKUTORE for a JidoId, SubjectCd, TangenCd and Syosetsu in the
' global G_Nendo. It writes the row back the same way as the memo class: score setters raise
' ModFlg on real changes, and updateD_GAKUTORE picks delete, insert or update from the flags.
' Throughout, -1 stands for a value that is not set. SetGokeiAndTotatsuRitu derives Goukei and
' Totatsu from the two scores and their maximums. For its results to reach the table, it has to
' run after TokutenA and TokutenB are set and before updateD_GAKUTORE.
Option Explicit On
Option Strict On

Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare

Public Class JD_GAKUTORE
    Public Property JidoId As String = String.Empty
    ''' <summary>
    ''' SubjectCd, TangenCd and Syosetsu, together with JidoId and G_Nendo, form the key used in
    ''' every WHERE clause. They have no change tracking, so editing them never raises ModFlg.
    ''' </summary>
    Public Property SubjectCd As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property Syosetsu As Integer = -1

    '処理中、編集中の変化あり
    Private _TokutenA As Integer = -1
    Private _TokutenB As Integer = -1
    Private _Goukei As Integer = -1
    Private _Totatsu As Integer = -1
    Private _Ketsu As Integer = -1

    ''' <summary>
    ''' A new instance counts as an insert until updateD_GAKUTORE has run once. The -1 defaults of
    ''' ModFlg and DelFlg mean neither update nor delete.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

    Public Property TokutenA As Integer
        Get
            Return _TokutenA
        End Get
        Set(value As Integer)
            ' An equal value returns early, so only a real change marks the row as modified. The
            ' four setters below follow the same rule.
            If value = _TokutenA Then
                Return
            End If
            _TokutenA = value
            ModFlg = 1
        End Set
    End Property

    Public Property TokutenB As Integer
        Get
            Return _TokutenB
        End Get
        Set(value As Integer)
            If value = _TokutenB Then
                Return
            End If
            _TokutenB = value
            ModFlg = 1
        End Set
    End Property

    Public Property Goukei As Integer
        Get
            Return _Goukei
        End Get
        Set(value As Integer)
            If value = _Goukei Then
                Return
            End If
            _Goukei = value
            ModFlg = 1
        End Set
    End Property

    Public Property Totatsu As Integer
        Get
            Return _Totatsu
        End Get
        Set(value As Integer)
            If value = _Totatsu Then
                Return
            End If
            _Totatsu = value
            ModFlg = 1
        End Set
    End Property

    Public Property Ketsu As Integer
        Get
            Return _Ketsu
        End Get
        Set(value As Integer)
            If value = _Ketsu Then
                Return
            End If
            _Ketsu = value
            ModFlg = 1
        End Set
    End Property

    ''' <summary> 点序のみプロパティをDATからコピーする </summary>
    Public Sub CopyProperty(prmDAT As JD_GAKUTORE)

        ' Each copy goes through its setter, so ModFlg becomes 1 only if at least one score
        ' differs from the source. Totatsu and Ketsu are copied as they are, not recomputed.
        Me.TokutenA = prmDAT.TokutenA
        Me.TokutenB = prmDAT.TokutenB
        Me.Goukei = prmDAT.Goukei
        Me.Totatsu = prmDAT.Totatsu
        Me.Ketsu = prmDAT.Ketsu
        ' DelFlg is taken straight from the source; no setter in this class ever resets it.
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary> 合計と達成率を設定する </summary>
    Public Sub SetGokeiAndTotatsuRitu(HaitenA As Integer, HaitenB As Integer)
        '合計の設定
        If Me.TokutenA <> -1 AndAlso Me.TokutenB <> -1 Then
            ' HaitenA is passed ByVal and reused as the combined maximum; the caller's variable is
            ' not changed. Example: TokutenA 30 and TokutenB 45 with HaitenA 40 and HaitenB 60
            ' give Goukei 75 over 100.
            Me.Goukei = Me.TokutenA + Me.TokutenB
            HaitenA = HaitenA + HaitenB
        ElseIf Me.TokutenA <> -1 Then
            Me.Goukei = Me.TokutenA
            HaitenA = HaitenA
        ElseIf Me.TokutenB <> -1 Then
            ' With only B set, B's maximum becomes the denominator. TokutenB 45 with HaitenB 60
            ' gives Goukei 45.
            Me.Goukei = Me.TokutenB
            HaitenA = HaitenB
        Else
            ' With neither score set, both the sum and the denominator become -1, which leads to
            ' Totatsu -1 below.
            Me.Goukei = -1
            HaitenA = -1
        End If

        '達成率の設定
        If Me.Goukei <> -1 AndAlso HaitenA <> -1 Then
            ' Percentage of the maximum: 75 * 100 / 100 gives 75, and 45 * 100 / 60 gives 75. The
            ' quotient is passed through clsUtil.ToRoundDown with 0 before CInt. A zero
            ' denominator with a set score is not guarded here, so callers must pass a non-zero
            ' maximum.
            Me.Totatsu = CInt(clsUtil.ToRoundDown((Me.Goukei * 100) / HaitenA, 0))
        Else
            Me.Totatsu = -1
        End If

    End Sub

    ''' <summary> D_GAKUTOREテーブルを更新する </summary>
    Public Sub updateD_GAKUTORE(prmDB As clsDB)

        Try
            ' Same priority as the memo class: delete, then insert, then update.
            If Me.DelFlg = 1 Then
                DeleteData(prmDB)
            ElseIf Me.AddFlg = 1 Then
                InsertData(prmDB)
            ElseIf Me.ModFlg = 1 Then
                UpdateData(prmDB)
            End If
            ' Unlike the memo class, AddFlg becomes 0 even after a delete. A later call with
            ' DelFlg cleared would therefore run UPDATE, not INSERT.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            ' Rethrown as is. On failure the flags keep their values, so the next call retries the
            ' same statement.
            Throw
        End Try
    End Sub

    Private Sub InsertData(prmDB As clsDB)
        Try
            Dim sbSQL As StringBuilder = New StringBuilder

            sbSQL.AppendLine(" INSERT INTO D_GAKUTORE ( ")
            sbSQL.AppendLine("      JidoId")
            sbSQL.AppendLine("     ,Nendo")
            sbSQL.AppendLine("     ,SubjectCd")
            sbSQL.AppendLine("     ,TangenCd")
            sbSQL.AppendLine("     ,Syosetsu")
            sbSQL.AppendLine("     ,TokutenA")
            sbSQL.AppendLine("     ,TokutenB")
            sbSQL.AppendLine("     ,Goukei")
            sbSQL.AppendLine("     ,Totatsu")
            sbSQL.AppendLine("     ,Ketsu")
            sbSQL.AppendLine(" ) VALUES ( ")
            sbSQL.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo is read from GL.clsGlobal.G_Nendo at write time, not stored on the instance.
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Syosetsu.ToString))
            ' Unset scores still hold -1. They pass through ToString and clsUtil.gfncNullCnvInt
            ' like every other integer column.
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.TokutenA.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.TokutenB.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Goukei.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Totatsu.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sbSQL.AppendLine(" )")

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub UpdateData(prmDB As clsDB)
        Try
            Dim sbSQL As StringBuilder = New StringBuilder

            sbSQL.AppendLine(" UPDATE D_GAKUTORE SET ")
            ' Only the five score columns change. The key columns in the WHERE clause must match
            ' the values used when the row was inserted.
            sbSQL.AppendLine("      TokutenA = " & clsUtil.gfncNullCnvInt(Me.TokutenA.ToString))
            sbSQL.AppendLine("     ,TokutenB = " & clsUtil.gfncNullCnvInt(Me.TokutenB.ToString))
            sbSQL.AppendLine("     ,Goukei = " & clsUtil.gfncNullCnvInt(Me.Goukei.ToString))
            sbSQL.AppendLine("     ,Totatsu = " & clsUtil.gfncNullCnvInt(Me.Totatsu.ToString))
            sbSQL.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sbSQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets each key condition start with AND.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Syosetsu = " & clsUtil.gfncNullCnvInt(Me.Syosetsu.ToString))

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub DeleteData(prmDB As clsDB)
        Try
            Dim sbSQL As StringBuilder = New StringBuilder

            ' Deletes by the full five-part key, so exactly the row InsertData created for this
            ' G_Nendo is targeted.
            sbSQL.AppendLine(" DELETE FROM D_GAKUTORE ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Syosetsu = " & clsUtil.gfncNullCnvInt(Me.Syosetsu.ToString))

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
