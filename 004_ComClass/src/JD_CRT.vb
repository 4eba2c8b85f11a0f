' Holds one D_CRT row, keyed by automatic-scoring ID, year, subject and viewpoint code, and writes
' it back through updateD_CRT. The five score fields raise ModFlg only when a setter receives a
' different value. AddFlg starts at 1, so a newly built instance is inserted on its first save.
' updateD_CRT chooses one statement: delete, then insert, then update. The year key is not stored
' on the instance; InsertData, UpdateData and DeleteData read it from clsGlobal.G_Nendo each time
' they build SQL.
Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL
Public Class JD_CRT

    ''' <summary>自動採点ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>教科コード</summary>
    Public Property SubjectCd As Integer = -1
    ''' <summary>観点コード</summary>
    Public Property KantenCd As Integer = -1
    ''' <summary>得点</summary>
    Private _Tokuten As Integer = -1
    ''' <summary>
    ''' Setting a value equal to the stored one leaves ModFlg alone. For example, going from the
    ''' default -1 to 80 sets ModFlg to 1, but assigning 80 again changes nothing. The other four
    ''' value properties follow the same pattern.
    ''' </summary>
    Public Property Tokuten As Integer
        Get
            Return _Tokuten
        End Get
        Set(value As Integer)
            If value <> _Tokuten Then
                _Tokuten = value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>評価</summary>
    Private _Hyoka As String = String.Empty
    Public Property Hyoka As String
        Get
            Return _Hyoka
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing and "" as equal, so assigning Nothing to an
            ' empty Hyoka does not raise ModFlg.
            If value <> _Hyoka Then
                _Hyoka = value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>合計点</summary>
    Private _Goukei As Integer = -1
    Public Property Goukei As Integer
        Get
            Return _Goukei
        End Get
        Set(value As Integer)
            If value <> _Goukei Then
                _Goukei = value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>評定</summary>
    Private _Hyotei As String = String.Empty
    Public Property Hyotei As String
        Get
            Return _Hyotei
        End Get
        Set(value As String)
            If value <> _Hyotei Then
                _Hyotei = value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>決定者</summary>
    Private _Ketsu As Integer = -1
    Public Property Ketsu As Integer
        Get
            Return _Ketsu
        End Get
        Set(value As Integer)
            If value <> _Ketsu Then
                _Ketsu = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' The flag checks compare only with 1, so the initial -1 of ModFlg and DelFlg means "not set",
    ''' the same as 0.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

#Region "処理クラス"

    ''' <summary>
    ''' プロパティのコピー
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As ComClass.JD_CRT)
        ' Copying through the setters raises ModFlg only for fields that differ from prmDAT. The
        ' key fields and AddFlg are not copied.
        Me.Tokuten = prmDAT.Tokuten
        Me.Hyoka = prmDAT.Hyoka
        Me.Goukei = prmDAT.Goukei
        Me.Hyotei = prmDAT.Hyotei
        Me.Ketsu = prmDAT.Ketsu

        ' DelFlg is assigned directly, so a deletion mark on prmDAT carries over and takes
        ' precedence on the next save.
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' インサート・アップデート・デリート処理
    ''' </summary>
    Public Sub updateD_CRT(ByVal MeDB As clsDB)
        Try

            ' Branch order sets precedence: DelFlg=1 wins over AddFlg=1. A new instance marked for
            ' deletion therefore issues a DELETE, not an INSERT.
            If Me.DelFlg = 1 Then
                '削除
                Me.DeleteData(MeDB)
            ElseIf Me.AddFlg = 1 Then
                '追加
                Me.InsertData(MeDB)
            ElseIf Me.ModFlg = 1 Then
                '変更
                Me.UpdateData(MeDB)
            End If

            ' These lines run only if the statement did not throw, so a failed save keeps its
            ' flags and a retry repeats the same operation. DelFlg is never cleared here.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            '例外処理はコールもとで実行
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' インサート処理
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As clsDB)

        'SQL文
        Dim strSQL As StringBuilder

        Try
            strSQL = New StringBuilder
            ' Integer fields pass through ToString before gfncNullCnvInt, and Nendo comes from the
            ' global year value at the moment of saving.
            strSQL.AppendLine(" INSERT INTO D_CRT ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,SubjectCd")
            strSQL.AppendLine("     ,KantenCd")
            strSQL.AppendLine("     ,Tokuten")
            strSQL.AppendLine("     ,Hyoka")
            strSQL.AppendLine("     ,Goukei")
            strSQL.AppendLine("     ,Hyotei")
            strSQL.AppendLine("     ,Ketsu")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.KantenCd.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Hyoka))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Goukei.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Hyotei))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            strSQL.AppendLine(" ) ")

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            '例外処理はコールもとで実行
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' アップデート処理
    ''' </summary>
    Private Sub UpdateData(ByVal prmDB As clsDB)

        'SQL文
        Dim strSQL As StringBuilder

        Try
            strSQL = New StringBuilder
            ' Only the five score columns are written. JidoId, Nendo, SubjectCd and KantenCd only
            ' select the row, so changing them on an instance retargets later updates.
            strSQL.AppendLine(" UPDATE D_CRT SET ")
            strSQL.AppendLine("      Tokuten = " & clsUtil.gfncNullCnvInt(Me.Tokuten.ToString))
            strSQL.AppendLine("     ,Hyoka = " & clsUtil.gfncNullCnvStr(Me.Hyoka))
            strSQL.AppendLine("     ,Goukei = " & clsUtil.gfncNullCnvInt(Me.Goukei.ToString))
            strSQL.AppendLine("     ,Hyotei = " & clsUtil.gfncNullCnvStr(Me.Hyotei))
            strSQL.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Me.Ketsu.ToString))
            strSQL.AppendLine(" WHERE ")
            ' The always-true "0 = 0" lets every key condition start with AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(Me.KantenCd.ToString))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            '例外処理はコールもとで実行
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' デリート処理
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As clsDB)

        'SQL文
        Dim strSQL As StringBuilder

        Try
            strSQL = New StringBuilder
            ' This uses the same four-column key as UpdateData, so both statements target the same
            ' row.
            strSQL.AppendLine(" DELETE FROM D_CRT ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(Me.KantenCd.ToString))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            '例外処理はコールもとで実行
            Throw

        End Try
    End Sub

#End Region
End Class
