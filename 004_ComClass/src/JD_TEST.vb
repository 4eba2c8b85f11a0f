Option Strict On
Option Explicit On

Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL

''' <summary>
''' Holds one D_TOKUTEN row in memory. The row is keyed by JidoId, the global G_Nendo, TangenCd,
''' Syosetsu, Nyujun, PKantenCd and CKantenCd. AddFlg, ModFlg and DelFlg decide which SQL statement
''' updateD_TOKUTEN sends for it.
''' </summary>
Public Class JD_TEST

#Region " Fields "

    ''' <summary>
    ''' The key and code properties start at -1 or an empty string. Their setters do not touch
    ''' ModFlg, so changing them alone never causes an UPDATE.
    ''' </summary>
    Public Property JidoId() As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property TangenCd As String = String.Empty
    Public Property Syosetsu As Integer = -1
    Public Property Nyujun As Integer = -1

    ''' <summary>
    ''' PKantenCd is stored in the KantenCd column and CKantenCd in the RyoikiCd column. The
    ''' KantenCd property below is built from these two.
    ''' </summary>
    Public Property PKantenCd() As Integer = -1
    Public Property CKantenCd() As Integer = -1
    Private _KantenCd As Integer = -1
    Public Property KantenCd() As Integer
        Get
            ' A PKantenCd of -1 gives -1 whatever CKantenCd holds, so clsUtil.GetKanten is only
            ' reached once PKantenCd has been set.
            If PKantenCd = -1 Then
                Return -1
            End If
            Return clsUtil.GetKanten(PKantenCd, CKantenCd)
        End Get
        Set(value As Integer)
            ' The setter compares the incoming value with the current combined value. Only when
            ' they differ does it split the value back into PKantenCd and CKantenCd through
            ' clsUtil and mark the row modified.
            If value <> clsUtil.GetKanten(PKantenCd, CKantenCd) Then
                PKantenCd = clsUtil.GetPKanten(value)
                CKantenCd = clsUtil.GetCKanten(value)
                ModFlg = 1
            End If
        End Set
    End Property

    Private _Tokuten As Integer = -1
    Private _Ketsu As Integer = -1
    Public Property Tokuten As Integer
        Get
            Return _Tokuten
        End Get
        Set(value As Integer)
            ' Assigning the value already held leaves ModFlg unchanged, so copying identical data
            ' does not cause a needless UPDATE.
            If value <> _Tokuten Then
                _Tokuten = value
                ModFlg = 1
            End If
        End Set
    End Property
    Public Property Ketsu As Integer
        Get
            Return _Ketsu
        End Get
        Set(value As Integer)
            If value <> _Ketsu Then
                _Ketsu = value
                ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Ritu, Hyoka and TokutenEx are not part of any SQL statement built in this class.
    ''' </summary>
    Public Property Ritu As Integer = -1
    Public Property Hyoka As String = String.Empty
    Public Property TokutenEx As Decimal = -1

    ''' <summary>
    ''' A new instance counts as an insert by default (AddFlg 1). ModFlg and DelFlg start at -1,
    ''' which none of the checks in updateD_TOKUTEN treats as set.
    ''' </summary>
    Public Property AddFlg() As Integer = 1
    Public Property ModFlg() As Integer = -1
    Public Property DelFlg() As Integer = -1

#End Region

#Region " Functions "

    Public ReadOnly Property DispTokutenEx() As Integer
        Get
            ' TokutenEx is converted to Double, rounded down to zero decimal places by
            ' clsUtil.ToRoundDown, and then narrowed to Integer for display.
            Return CInt(clsUtil.ToRoundDown(CDbl(TokutenEx), 0))
        End Get
    End Property

    ''' <summary>
    ''' プロパティコピー
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Public Sub CopyProperty(ByVal prmDAT As JD_TEST)
        ' JidoId, Ritu, Hyoka, TokutenEx, AddFlg and ModFlg are not copied. Tokuten and Ketsu go
        ' through their setters, so ModFlg becomes 1 when either differs. PKantenCd and CKantenCd
        ' are assigned directly, so a changed perspective code alone does not set ModFlg.
        Gaki = prmDAT.Gaki
        SubjectCd = prmDAT.SubjectCd
        TangenCd = prmDAT.TangenCd
        PKantenCd = prmDAT.PKantenCd
        CKantenCd = prmDAT.CKantenCd
        Nyujun = prmDAT.Nyujun
        Tokuten = prmDAT.Tokuten
        Ketsu = prmDAT.Ketsu
        Syosetsu = prmDAT.Syosetsu
        DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' D_TOKUTENの更新を行う
    ''' </summary>
    ''' <param name="prmDB">使用するデータベースオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub updateD_TOKUTEN(ByVal prmDB As clsDB)

        Try
            ' 新規データの場合、すでにキーのデータが存在しないか再チェックする
            ' インポート時に先に該当データを消されている場合があるため
            ' 既にデータが存在する場合は更新処理に変更する
            If AddFlg = 1 Then
                ' ExistData sends a SELECT on the full key, so every pending insert costs one
                ' extra database round trip before the write.
                If ExistData(prmDB) = True Then
                    AddFlg = 0
                    ModFlg = 1
                End If
            End If

            ' 削除チェック
            If DelFlg = 1 Then
                ' DelFlg = 1 takes precedence over AddFlg and ModFlg. A row marked for deletion is
                ' only ever deleted.
                DeleteData(prmDB)
            Else

                ' データの追加
                If AddFlg = 1 Then
                    ' AddFlg is checked before ModFlg, so a row with both flags set is inserted
                    ' and not updated.
                    InsertData(prmDB)
                ElseIf ModFlg = 1 Then
                    UpdateData(prmDB)
                End If
            End If

            ' 処理を終えたらフラグはすべてクリア
            AddFlg = 0
            ' DelFlg is not cleared here. Calling this method again on a deleted row issues the
            ' same DELETE again.
            ModFlg = 0

        Catch ex As Exception
            ' The exception is rethrown with its stack intact. In that case the flags above are
            ' not cleared, so a later call retries the same operation.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 現在のキーに該当するデータが存在するか調べる
    ''' </summary>
    ''' <param name="prmDB">使用するデータベースオブジェクト</param>
    ''' <returns>キーのデータが存在する場合True</returns>
    ''' <remarks></remarks>
    Private Function ExistData(ByVal prmDB As clsDB) As Boolean

        ' データが存在するか確認
        Dim blnExist As Boolean = False
        Try
            Dim sb As New StringBuilder()

            Call sb.AppendLine(" SELECT")
            Call sb.AppendLine("    JidoId")
            Call sb.AppendLine(" FROM")
            Call sb.AppendLine("    D_TOKUTEN")

            ' WHERE
            Call sb.AppendLine(" WHERE ")
            ' The always-true condition lets every key condition that follows begin with AND.
            Call sb.AppendLine("     0 = 0 ")
            Call sb.AppendLine(" AND ")
            ' Values are converted by clsUtil and concatenated straight into the SQL text, not
            ' passed as parameters.
            Call sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(JidoId))
            Call sb.AppendLine(" AND ")
            ' Nendo comes from the global clsGlobal.G_Nendo and not from this object. The same row
            ' object therefore matches a different record whenever G_Nendo changes.
            Call sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(TangenCd))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Syosetsu = " & clsUtil.gfncNullCnvInt(Syosetsu.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Nyujun = " & clsUtil.gfncNullCnvInt(Nyujun.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(PKantenCd.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     RyoikiCd = " & clsUtil.gfncNullCnvInt(CKantenCd.ToString()))
            ' SQL発行
            Using dtData As DataTable = prmDB.Fill(sb.ToString())
                ' Any returned row counts as existing, so duplicate rows under one key still give
                ' True.
                If dtData.Rows.Count > 0 Then blnExist = True
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return blnExist
    End Function

    ''' <summary>
    ''' D_TOKUTENデータの追加を行う
    ''' </summary>
    ''' <param name="prmDB">使用するデータベースオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDB As clsDB)

        Try
            Dim sb As New StringBuilder()

            ' INSERT
            Call sb.AppendLine(" INSERT INTO D_TOKUTEN ( ")
            ' Exactly ten columns are written. Ritu, Hyoka and TokutenEx are left to the table's
            ' own defaults.
            Call sb.AppendLine("      JidoId ")
            Call sb.AppendLine("     ,Nendo ")
            Call sb.AppendLine("     ,SubjectCd ")
            Call sb.AppendLine("     ,TangenCd ")
            Call sb.AppendLine("     ,Syosetsu ")
            Call sb.AppendLine("     ,Nyujun ")
            Call sb.AppendLine("     ,KantenCd ")
            Call sb.AppendLine("     ,RyoikiCd ")
            Call sb.AppendLine("     ,Tokuten ")
            Call sb.AppendLine("     ,Ketsu ")
            Call sb.AppendLine(" ) VALUES ( ")
            Call sb.AppendLine("      " & clsUtil.gfncNullCnvStr(JidoId))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(SubjectCd.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvStr(TangenCd))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Syosetsu.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Nyujun.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(PKantenCd.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(CKantenCd.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Tokuten.ToString()))
            Call sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(Ketsu.ToString()))
            Call sb.AppendLine(" ) ")

            Call prmDB.Execute(sb.ToString(), False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_TOKUTENデータの更新を行う
    ''' </summary>
    ''' <param name="prmDB">使用するデータベースオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDB As clsDB)

        Try
            Dim sb As New StringBuilder()

            ' UPDATE
            Call sb.AppendLine(" UPDATE D_TOKUTEN ")
            Call sb.AppendLine(" SET ")
            ' Only SubjectCd, Tokuten and Ketsu are changed. The WHERE key has the same seven
            ' columns as ExistData and DeleteData, so any change to the key must be made in all
            ' three methods.
            Call sb.AppendLine("      SubjectCd = " & clsUtil.gfncNullCnvInt(SubjectCd.ToString()))
            Call sb.AppendLine("     ,Tokuten = " & clsUtil.gfncNullCnvInt(Tokuten.ToString()))
            Call sb.AppendLine("     ,Ketsu = " & clsUtil.gfncNullCnvInt(Ketsu.ToString()))
            ' WHERE
            Call sb.AppendLine(" WHERE ")
            Call sb.AppendLine("     0 = 0 ")
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(JidoId))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(TangenCd))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Syosetsu = " & clsUtil.gfncNullCnvInt(Syosetsu.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Nyujun = " & clsUtil.gfncNullCnvInt(Nyujun.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(PKantenCd.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     RyoikiCd = " & clsUtil.gfncNullCnvInt(CKantenCd.ToString()))

            Call prmDB.Execute(sb.ToString(), False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_TOKUTENデータの削除を行う
    ''' </summary>
    ''' <param name="prmDB">使用するデータベースオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub DeleteData(ByVal prmDB As clsDB)

        Try
            Dim sb As New StringBuilder()

            ' DELETE
            Call sb.AppendLine(" DELETE FROM D_TOKUTEN ")
            ' WHERE
            Call sb.AppendLine(" WHERE ")
            ' Deletes every row that matches the seven-part key, which is the same key used by
            ' ExistData and UpdateData.
            Call sb.AppendLine("     0 = 0 ")
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(JidoId))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     TangenCd = " & clsUtil.gfncNullCnvStr(TangenCd))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Syosetsu = " & clsUtil.gfncNullCnvInt(Syosetsu.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     Nyujun = " & clsUtil.gfncNullCnvInt(Nyujun.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     KantenCd = " & clsUtil.gfncNullCnvInt(PKantenCd.ToString()))
            Call sb.AppendLine(" AND ")
            Call sb.AppendLine("     RyoikiCd = " & clsUtil.gfncNullCnvInt(CKantenCd.ToString()))

            Call prmDB.Execute(sb.ToString(), False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class

''' <summary>
''' Groups JD_TEST_KEY2 entries under one JidoId. The list starts as Nothing, so callers must assign
''' it before adding entries.
''' </summary>
Public Class JD_TEST_KEY
    Public Property JidoId() As String = String.Empty
    Public Property L_JD_TEST_KEY2() As List(Of JD_TEST_KEY2) = Nothing
End Class

''' <summary>
''' Groups JD_TEST rows for one JidoId and SubjectCd. L_JD_TEST starts as Nothing and must be
''' created before use.
''' </summary>
Public Class JD_TEST_KEY2
    Public Property JidoId() As String = String.Empty
    Public Property SubjectCd() As Integer = -1
    Public Property L_JD_TEST() As List(Of JD_TEST) = Nothing
End Class
