''' <summary>
''' Keeps one M_TAIRYOKU2 row, matched on Nen and Rank, and tracks whether it needs saving. The
''' Upper setter and CopyProperty set ModFlg when the value changes. updateM_TAIRYOKU2 then inserts
''' when AddFlg is 1 or updates when ModFlg is 1, and afterwards clears both flags. Statements go to
''' clsDB.ExecuteServer, with values formatted by ComShare.clsUtil helpers.
''' </summary>
Public Class SY_TAIRYOKU2

    Public Sub New()

    End Sub

    Public Property Nen() As Integer = -1
    Public Property Rank() As String = String.Empty

    ''' <summary>
    ''' Because the backing field defaults to -1, assigning -1 to a fresh object does not set
    ''' ModFlg.
    ''' </summary>
    Private _Upper As Decimal = -1

    Public Property Upper() As Decimal
        Get
            Return Me._Upper
        End Get
        Set(ByVal value As Decimal)
            ' Only a real change marks the row: with _Upper at 10, setting 10 leaves ModFlg alone,
            ' while setting 12 sets it to 1.
            If value <> Me._Upper Then
                Me._Upper = value
                ' 修正フラグ立て
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' 追加フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public Property AddFlg() As Integer = 1

    ''' <summary>
    ''' 変更フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ModFlg() As Integer = -1

    ''' <summary>
    ''' 他のプロパティーをコピーする
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Public Sub CopyProperty(ByVal prmDAT As SY_TAIRYOKU2)
        ' Copies only Upper, and does so through the property, so ModFlg becomes 1 only when the
        ' incoming value differs.
        Me.Upper = prmDAT.Upper

    End Sub

    ''' <summary>
    ''' M_TAIRYOKU2テーブルへの更新処理
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub updateM_TAIRYOKU2(ByVal prmDB As ComLib.DB.clsDB)

        ' AddFlg takes priority over ModFlg. A row that is neither new nor changed issues no SQL,
        ' yet both flags are still cleared. Since ModFlg starts at -1, an object with AddFlg set
        ' to 0 and Upper never changed is skipped.
        Try

            ' 追加の場合
            If Me.AddFlg = 1 Then
                ' INSERT
                Me.InsertData(prmDB)

            ElseIf Me.ModFlg = 1 Then

                ' 修正 
                Me.UpdateData(prmDB)

            End If

            ' フラグ初期化
            Me.AddFlg = 0
            ' An exception skips this clearing, so both flags keep their values for a retry.
            Me.ModFlg = 0

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' INSERT M_TAIRYOKU2 テーブル
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            ' SQL文作成
            Dim strSQL As New System.Text.StringBuilder
            With strSQL
                .AppendLine(" INSERT INTO M_TAIRYOKU2 ( ")
                .AppendLine("      Nen ")
                .AppendLine("     ,Rank ")
                .AppendLine("     ,Upper ")
                .AppendLine(" ) VALUES ( ")
                .AppendLine("      " & ComShare.clsUtil.gfncNullCnvInt(Me.Nen.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Rank))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Upper.ToString))
                .AppendLine(" ) ")

            End With

            prmDB.ExecuteServer(strSQL.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' UPDATE M_TAIRYOKU2 テーブル
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            ' SQL文作成
            Dim strSQL As New System.Text.StringBuilder
            With strSQL

                .AppendLine(" UPDATE M_TAIRYOKU2 ")
                .AppendLine(" SET ")
                ' Only Upper is written; the row is found by Nen and Rank, and the 0 = 0 term lets
                ' each condition start with AND.
                .AppendLine("      Upper = " & ComShare.clsUtil.gfncNullCnvInt(Me.Upper.ToString))
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     Nen = " & ComShare.clsUtil.gfncNullCnvInt(Me.Nen.ToString))
                .AppendLine(" AND ")
                .AppendLine("     Rank = " & ComShare.clsUtil.gfncNullCnvStr(Me.Rank))
            End With

            prmDB.ExecuteServer(strSQL.ToString)

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
