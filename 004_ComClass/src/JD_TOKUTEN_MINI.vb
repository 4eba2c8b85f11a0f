Imports ComShare

''' <summary>
''' Holds one row of D_TOKUTEN_MINI and saves it with updateD_TOKUTEN_MINI, choosing delete, insert
''' or update from DelFlg, AddFlg and ModFlg; unlike JD_TOKUTEN_HOJO, MiniKbn and both kanten parts
''' belong to the key used by UPDATE and DELETE.
''' </summary>
Public Class JD_TOKUTEN_MINI

#Region "プロパティ定義"

    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property MiniKbn As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property PKantenCd As Integer = -1
    Public Property CKantenCd As Integer = -1
    ''' <summary>
    ''' As in JD_TOKUTEN_HOJO, -1 in PKantenCd makes the getter return -1, and the setter splits a
    ''' changed code into both parts and raises ModFlg. Because both parts sit in the WHERE clause
    ''' of UpdateData and DeleteData, changing them on a loaded object makes those statements look
    ''' for a row with the new codes.
    ''' </summary>
    Public Property KantenCd() As Integer
        Get
            If PKantenCd = -1 Then
                Return -1
            Else
                Return clsUtil.GetKanten(PKantenCd, CKantenCd)
            End If
        End Get
        Set(ByVal value As Integer)
            If Not value = clsUtil.GetKanten(PKantenCd, CKantenCd) Then
                PKantenCd = clsUtil.GetPKanten(value)
                CKantenCd = clsUtil.GetCKanten(value)
                ModFlg = 1
            End If
        End Set
    End Property
    Private _KantenCd As Integer = -1

    ''' <summary>
    ''' 得点
    ''' </summary>
    Public Property Tokuten() As Integer
        Get
            Return _Tokuten
        End Get
        Set(ByVal value As Integer)
            ' Raises ModFlg only on a real change; -1 means no score and, unless Ketsu is 1, makes
            ' the save delete the row.
            If Not value = _Tokuten Then
                _Tokuten = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Tokuten As Integer = -1

    ''' <summary>
    ''' 評価記号
    ''' </summary>
    Public Property Hyoka() As String
        Get
            Return _Hyoka
        End Get
        Set(ByVal value As String)
            ' Changes here raise ModFlg, but InsertData and UpdateData write only Tokuten and
            ' Ketsu among the values, so a change to Hyoka alone leads to an UPDATE that rewrites
            ' the same Tokuten and Ketsu.
            If value <> _Hyoka Then
                _Hyoka = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Hyoka As String = String.Empty

    ''' <summary>
    ''' 結
    ''' </summary>
    Public Property Ketsu() As Integer
        Get
            Return _Ketsu
        End Get
        Set(ByVal value As Integer)
            ' Ketsu 1 keeps a row with Tokuten -1 from being deleted; any other value, including
            ' the default -1, does not.
            If Not value = _Ketsu Then
                _Ketsu = value
                ModFlg = 1
            End If
        End Set
    End Property
    Private _Ketsu As Integer = -1

    ''' <summary>
    ''' New objects count as not yet stored; DelFlg starts at 0 here and the save copies it into
    ''' AddFlg.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = 0


#End Region

#Region "他データオブジェクトコピーメソッド"
    ''' <summary>
    ''' Gaki and DelFlg are copied directly; the key fields, kanten parts, AddFlg and ModFlg are
    ''' kept. Each of Tokuten, Hyoka and Ketsu that differs from this object's value sets ModFlg to
    ''' 1 through its setter, so only a copy that changes something marks the row for update.
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_TOKUTEN_MINI)
        Me.Gaki = prmDAT.Gaki
        Me.Tokuten = prmDAT.Tokuten
        Me.Hyoka = prmDAT.Hyoka
        Me.Ketsu = prmDAT.Ketsu
        Me.DelFlg = prmDAT.DelFlg
    End Sub
#End Region

#Region "更新関連"
    ''' <summary>
    ''' JD_TOKUTEN_MINIの更新を行う
    ''' </summary>
    Public Sub updateD_TOKUTEN_MINI(ByVal prmDB As ComLib.DB.clsDB)
        Try
            ' Example: Tokuten -1 with Ketsu 0 sets DelFlg 1 and deletes; Tokuten -1 with Ketsu 1
            ' keeps the row and inserts or updates it.
            If Me.Tokuten = -1 AndAlso Me.Ketsu <> 1 Then
                Me.DelFlg = 1
            End If
            If Me.DelFlg = 1 Then
                ' The delete runs even when AddFlg is 1, unlike the HOJO save, which skips it for
                ' unsaved rows.
                Call Me.DeleteData(prmDB)
            ElseIf Me.AddFlg = 1 Then
                Call Me.InsertData(prmDB)
            ElseIf Me.ModFlg = 1 Then
                Call Me.UpdateData(prmDB)
            End If
            ' AddFlg takes DelFlg's value: 1 after a delete, 0 after an insert or update with the
            ' default DelFlg of 0. DelFlg itself is not reset, and on an exception Throw leaves
            ' every flag as it was.
            Me.AddFlg = Me.DelFlg
            Me.ModFlg = 0
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データの登録
    ''' </summary>
    ''' <param name="prmDB">DB操作クラス</param>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)
        Dim sb As System.Text.StringBuilder
        Try
            sb = New System.Text.StringBuilder

            sb.AppendLine(" INSERT INTO D_TOKUTEN_MINI ( ")
            sb.AppendLine("      JidoId ")
            sb.AppendLine("     ,Nendo ")
            sb.AppendLine("     ,SubjectCd")
            sb.AppendLine("     ,MiniKbn")
            sb.AppendLine("     ,TangenCd")
            sb.AppendLine("     ,KantenCd")
            sb.AppendLine("     ,RyoikiCd")

            sb.AppendLine("     ,Tokuten")
            sb.AppendLine("     ,Ketsu")

            sb.AppendLine(" ) VALUES ( ")
            sb.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo comes from the global G_Nendo rather than this object; PKantenCd and CKantenCd
            ' go to KantenCd and RyoikiCd, the same columns UpdateData and DeleteData filter on.
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.MiniKbn.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))

            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))

            sb.AppendLine(" ) ")

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="prmDB">DB操作クラス</param>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
        Dim sb As System.Text.StringBuilder
        Try
            sb = New System.Text.StringBuilder

            sb.AppendLine(" UPDATE D_TOKUTEN_MINI ")
            sb.AppendLine(" SET ")

            ' Only Tokuten and Ketsu are rewritten; every other written column identifies the row.
            sb.AppendLine("      Tokuten = " & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            sb.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))

            sb.AppendLine(" WHERE ")
            ' Always true, so each key condition can be added with AND.
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     MiniKbn = " & clsUtil.gfncNullCnvInt(Me.MiniKbn.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sb.AppendLine(" AND ")
            sb.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     RyoikiCd = " & clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データの削除
    ''' </summary>
    ''' <param name="prmDB">DB操作クラス</param>
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)
        Dim sb As System.Text.StringBuilder
        Try
            sb = New System.Text.StringBuilder

            sb.AppendLine(" DELETE FROM D_TOKUTEN_MINI ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     MiniKbn = " & clsUtil.gfncNullCnvInt(Me.MiniKbn.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(Me.TangenCd))
            sb.AppendLine(" AND ")
            sb.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(Me.PKantenCd.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     RyoikiCd = " & clsUtil.gfncNullCnvInt(Me.CKantenCd.ToString))

            prmDB.Execute(sb.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class
