Option Strict On
Option Explicit On

Imports ComShare

''' <summary>教科別評価項目別観点評価登録テーブルの項目(フィールド)定義を行います</summary>
Public Class JD_TOKUTEN_SYO

    ''' <summary>
    ''' Together with TGKbn, TangenCd, RenNo and the global G_Nendo, this identifies the row that
    ''' UpdateData and DeleteData target. Like the other key properties it is a plain auto-property,
    ''' so changing it never raises ModFlg.
    ''' </summary>
    Public Property JidoId() As String = String.Empty

    Public Property TGKbn() As Integer = -1

    Public Property SubjectCd() As Integer = -1

    Public Property TangenCd() As String = String.Empty

    Public Property RenNo() As Integer = -1

    ''' <summary>
    ''' Stored in the KantenCd column on insert and update, while CKantenCd is stored in RyoikiCd.
    ''' Setting either part directly leaves ModFlg untouched, unlike setting KantenCd.
    ''' </summary>
    Public Property PKantenCd() As Integer = -1

    Public Property CKantenCd() As Integer = -1

    Private _KantenCd As Integer = -1
    ''' <summary>
    ''' Combined code exposed over the PKantenCd/CKantenCd pair. Reads and writes both go through
    ''' clsUtil on the two parts rather than through a stored field.
    ''' </summary>
    Public Property KantenCd() As Integer
        Get
            ' A PKantenCd of -1, the default, skips the combination, so the getter yields -1
            ' whatever CKantenCd holds.
            If Me.PKantenCd = -1 Then
                Return -1
            Else
                Return clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd)
            End If
        End Get

        Set(ByVal Value As Integer)

            ' The comparison recomputes the combined value from the current parts instead of
            ' calling the getter. While PKantenCd is still -1 it therefore compares against
            ' clsUtil.GetKanten(-1, CKantenCd), not against -1.
            If Value <> clsUtil.GetKanten(Me.PKantenCd, Me.CKantenCd) Then
                ' The value is split back into its two parts. ModFlg is raised only when the
                ' combined value differs, so assigning the same code again does not cause an
                ' UPDATE.
                Me.PKantenCd = clsUtil.GetPKanten(Value)
                Me.CKantenCd = clsUtil.GetCKanten(Value)
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _Hyoka As String = String.Empty
    Public Property Hyoka() As String
        Get
            Return Me._Hyoka
        End Get
        Set(ByVal Value As String)
            ' Under VB string comparison Nothing and an empty string count as equal, so assigning
            ' Nothing to an empty Hyoka changes neither the field nor ModFlg.
            If Value <> Me._Hyoka Then
                Me._Hyoka = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _Tokuten As Integer = -1
    Public Property Tokuten() As Integer
        Get
            Return Me._Tokuten
        End Get
        Set(ByVal Value As Integer)
            ' A new instance holds -1, so assigning 80 stores 80 and sets ModFlg to 1. Assigning
            ' 80 again leaves ModFlg as it is.
            If Value <> Me._Tokuten Then
                Me._Tokuten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _Ketsu As Integer = -1
    Public Property Ketsu() As Integer
        Get
            Return Me._Ketsu
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Ketsu Then
                Me._Ketsu = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1, so a freshly created instance is inserted by updateD_TOKUTEN_SYO until the flag
    ''' is cleared, either by that method or by a caller setting it to 0.
    ''' </summary>
    Public Property AddFlg() As Integer = 1

    ''' <summary>
    ''' The Hyoka, Tokuten, Ketsu and KantenCd setters set this to 1 whenever their value changes.
    ''' updateD_TOKUTEN_SYO issues an UPDATE only when this is 1 and neither DelFlg nor AddFlg is 1.
    ''' </summary>
    Public Property ModFlg() As Integer = -1

    ''' <summary>
    ''' Only a value of 1 triggers deletion. updateD_TOKUTEN_SYO never resets it, so an instance
    ''' marked for deletion issues DELETE again on every later call.
    ''' </summary>
    Public Property DelFlg() As Integer = -1

    ''' <summary>
    ''' CopyProperty carries this value along, but none of the SQL built here writes it.
    ''' </summary>
    Public Property NyuJun() As Integer = -1

    ''' <summary>保持しているプロパティを設定します。</summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_TOKUTEN_SYO)
        ' The two code parts are copied as raw auto-properties, so they do not raise ModFlg, while
        ' Hyoka, Tokuten and Ketsu go through their setters and raise it when the incoming value
        ' differs. Key fields and AddFlg are not copied, so the target keeps its own row identity
        ' and insert state.
        Me.PKantenCd = prmDAT.PKantenCd
        Me.CKantenCd = prmDAT.CKantenCd
        Me.Hyoka = prmDAT.Hyoka
        Me.Tokuten = prmDAT.Tokuten
        Me.Ketsu = prmDAT.Ketsu
        ' DelFlg is taken from the source, so copying an instance marked for deletion marks this
        ' one too.
        Me.DelFlg = prmDAT.DelFlg
        Me.NyuJun = prmDAT.NyuJun
    End Sub

    ''' <summary>更新処理を行います</summary>
    Public Sub updateD_TOKUTEN_SYO(ByVal prmDB As ComLib.DB.clsDB)
        Try
            ' Deletion takes priority over insertion, and insertion over update. A new row whose
            ' values were also edited is therefore inserted once with its current values, not
            ' inserted and then updated.
            If Me.DelFlg = 1 Then   '削除
                Call Me.DeleteData(prmDB)

            ElseIf Me.AddFlg = 1 Then   '登録
                Call Me.InsertData(prmDB)

            ElseIf Me.ModFlg = 1 Then   '更新
                Call Me.UpdateData(prmDB)
            End If

            ' Both flags are cleared even when no branch ran, but only after the SQL succeeded. If
            ' Execute throws, the flags stay set, so a later call repeats the same statement.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            ' The bare Throw rethrows the original exception with its stack trace intact and
            ' leaves handling to the caller.
            Throw

        End Try
    End Sub

    ''' <summary>登録処理を行います</summary>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)

        Try
            Dim sql As New System.Text.StringBuilder

            ' The column list and the VALUES list are matched by position, so a column added or
            ' moved here must go to the same position below.
            sql.AppendLine(" INSERT INTO D_TOKUTEN_SYO ( ")
            sql.AppendLine("      JidoId")
            sql.AppendLine("     ,Nendo")
            sql.AppendLine("     ,TGKbn")
            sql.AppendLine("     ,SubjectCd")
            sql.AppendLine("     ,TangenCd")
            sql.AppendLine("     ,RenNo")
            sql.AppendLine("     ,KantenCd")
            sql.AppendLine("     ,RyoikiCd")
            sql.AppendLine("     ,Hyoka")
            sql.AppendLine("     ,Tokuten")
            sql.AppendLine("     ,Ketsu")
            sql.AppendLine(" ) VALUES ( ")
            sql.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo comes from the shared GL.clsGlobal.G_Nendo, not from this instance, so the row
            ' is written under whatever year is current at the time of the call.
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.TGKbn.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))
            ' PKantenCd fills the KantenCd column and CKantenCd fills RyoikiCd, following the
            ' order of the column list above.
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Hyoka))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sql.AppendLine(" ) ")

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>更新処理を行います</summary>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" UPDATE D_TOKUTEN_SYO ")
            sql.AppendLine(" SET ")
            ' SubjectCd is rewritten here but is not part of the WHERE clause, so an update can
            ' move an existing row to another subject.
            sql.AppendLine("      SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sql.AppendLine("     ,KantenCd = " & clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sql.AppendLine("     ,RyoikiCd = " & clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))
            sql.AppendLine("     ,Hyoka = " & clsUtil.gfncNullCnvStr(Me.Hyoka))
            sql.AppendLine("     ,Tokuten = " & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            sql.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            sql.AppendLine(" WHERE ")
            ' 0 = 0 is always true and lets every following condition begin with AND.
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            ' The row is located by JidoId, Nendo, TGKbn, TangenCd and RenNo. If that key matches
            ' several rows, every one of them is updated.
            sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     TGKbn = " & clsUtil.gfncNullCnvInt(Me.TGKbn.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sql.AppendLine(" AND ")
            sql.AppendLine("     RenNo = " & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>削除処理を行います</summary>
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder

            ' Uses the same five-column key as UpdateData, including G_Nendo, so a row inserted
            ' under one year is matched only while G_Nendo holds that year.
            sql.AppendLine(" DELETE FROM D_TOKUTEN_SYO ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     TGKbn = " & clsUtil.gfncNullCnvInt(Me.TGKbn.ToString))
            sql.AppendLine(" AND ")
            sql.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sql.AppendLine(" AND ")
            sql.AppendLine("     RenNo = " & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw

        End Try
    End Sub

End Class

''' <summary>教科別評価項目別観点評価登録テーブルのキー情報クラスです</summary>
Public Class JD_TOKUTEN_SYO_KEY

    Public Property JidoId() As String = String.Empty

    Public Property SubjectCd() As Integer = -1

    ''' <summary>
    ''' Defaults to Nothing, so a list must be assigned before items are added to it.
    ''' </summary>
    Public Property L_JD_TOKUTEN_SYO() As List(Of JD_TOKUTEN_SYO) = Nothing

End Class

''' <summary>
''' Change-tracked row of M_ZASEKI, keyed only by ClassId, built on the same AddFlg/ModFlg/DelFlg
''' pattern as JD_TOKUTEN_SYO.
''' </summary>
Public Class JD_ZASEKI

    ''' <summary>
    ''' ClassId is the only key used by UpdateData and DeleteData and has no change tracking, so
    ''' editing it only redirects later statements.
    ''' </summary>
    Public Property ClassId() As String = String.Empty

    Private _Haiti As Integer = -1
    Public Property Haiti() As Integer
        Get
            Return Me._Haiti
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Haiti Then
                Me._Haiti = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _TukueTate As Integer = -1
    Public Property TukueTate() As Integer
        Get
            Return Me._TukueTate
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._TukueTate Then
                Me._TukueTate = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _TukueYoko As Integer = -1
    Public Property TukueYoko() As Integer
        Get
            Return Me._TukueYoko
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._TukueYoko Then
                Me._TukueYoko = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _KyoTak As Integer = -1
    Public Property KyoTak() As Integer
        Get
            Return Me._KyoTak
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._KyoTak Then
                Me._KyoTak = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Private _KyotakuIti As Integer = -1
    Public Property KyotakuIti() As Integer
        Get
            Return Me._KyotakuIti
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._KyotakuIti Then
                Me._KyotakuIti = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' As in JD_TOKUTEN_SYO, a new instance counts as unsaved and is inserted on its first
    ''' updateM_ZASEKI call.
    ''' </summary>
    Public Property AddFlg() As Integer = 1

    Public Property ModFlg() As Integer = -1

    Public Property DelFlg() As Integer = -1

    ''' <summary>
    ''' All five layout values go through their setters, so any value that differs raises ModFlg.
    ''' ClassId and AddFlg keep their current values.
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_ZASEKI)
        Me.Haiti = prmDAT.Haiti
        Me.TukueTate = prmDAT.TukueTate
        Me.TukueYoko = prmDAT.TukueYoko
        Me.KyoTak = prmDAT.KyoTak
        Me.KyotakuIti = prmDAT.KyotakuIti
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' Same order as updateD_TOKUTEN_SYO: DELETE if DelFlg is 1, else INSERT if AddFlg is 1, else
    ''' UPDATE if ModFlg is 1. AddFlg and ModFlg are then cleared, but DelFlg is kept.
    ''' </summary>
    Public Sub updateM_ZASEKI(ByVal prmDB As ComLib.DB.clsDB)
        Try
            If Me.DelFlg = 1 Then   '削除
                Call Me.DeleteData(prmDB)

            ElseIf Me.AddFlg = 1 Then   '登録
                Call Me.InsertData(prmDB)

            ElseIf Me.ModFlg = 1 Then   '更新
                Call Me.UpdateData(prmDB)
            End If

            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            Throw

        End Try
    End Sub

    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)

        Try
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" INSERT INTO M_ZASEKI ( ")
            sql.AppendLine("      ClassId ")
            sql.AppendLine("     ,Haiti ")
            sql.AppendLine("     ,TukueTate ")
            sql.AppendLine("     ,TukueYoko ")
            sql.AppendLine("     ,KyoTak ")
            sql.AppendLine("     ,KyotakuIti ")
            sql.AppendLine(" ) VALUES ( ")
            sql.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.ClassId))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Haiti.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.TukueTate.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.TukueYoko.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.KyoTak.ToString))
            sql.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.KyotakuIti.ToString))
            sql.AppendLine(" ) ")

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" UPDATE M_ZASEKI ")
            sql.AppendLine(" SET ")
            sql.AppendLine("      Haiti = " & clsUtil.gfncNullCnvInt(Me.Haiti.ToString))
            sql.AppendLine("     ,TukueTate = " & clsUtil.gfncNullCnvInt(Me.TukueTate.ToString))
            sql.AppendLine("     ,TukueYoko = " & clsUtil.gfncNullCnvInt(Me.TukueYoko.ToString))
            sql.AppendLine("     ,KyoTak = " & clsUtil.gfncNullCnvInt(Me.KyoTak.ToString))
            sql.AppendLine("     ,KyotakuIti = " & clsUtil.gfncNullCnvInt(Me.KyotakuIti.ToString))
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            ' ClassId is the only filter, so every M_ZASEKI row with this ClassId receives the
            ' same five values.
            sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(Me.ClassId))

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw

        End Try
    End Sub


    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)
        Try
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" DELETE FROM M_ZASEKI ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            ' Likewise removes every M_ZASEKI row that shares this ClassId.
            sql.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(Me.ClassId))

            prmDB.Execute(sql.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub


End Class
