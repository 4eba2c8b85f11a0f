Imports System.Text
Imports ComLib.DB
Imports ComShare.clsUtil

''' <summary>
''' 自動補助行教科別メモデータ
''' </summary>
''' <remarks>Useful for mapping a full class to a database table.</remarks>
Public Class JD_HOJO_MEMO
    'Base構造体を継承（削除）
#Region "メンバー定義"
    ''' <summary>
    ''' Holds one memo row and writes it back through SQL text built in a StringBuilder and run by
    ''' clsDB.Execute. The row is keyed by JidoId, SubjectCd, TangenCd and the global G_Nendo, read
    ''' at the moment each statement is built. updateD_HOJO_MEMO uses three flags to pick the
    ''' statement. A new instance starts with AddFlg at 1, so its first save inserts. After a save
    ''' that does not throw, AddFlg and ModFlg drop to 0, so a later change to Memo raises ModFlg
    ''' and the next save updates.
    ''' </summary>
    Public Property JidoId As String = String.Empty
        Public Property SubjectCd As Integer = -1
        Public Property TangenCd As String = String.Empty

        Private _Memo As String = String.Empty
        Public Property Memo As String
            Get
                Return _Memo
            End Get
            Set(ByVal value As String)
                ' Assigning the same text leaves ModFlg unchanged. With VB string comparison,
                ' Nothing and an empty string count as equal here.
                If value <> _Memo Then
                    _Memo = value
                    ModFlg = 1
                End If
            End Set
        End Property

        Public Property AddFlg As Integer = 1
        ''' <summary>
        ''' At -1 neither flag triggers anything; only the value 1 is tested.
        ''' </summary>
        Public Property ModFlg As Integer = -1
        Public Property DelFlg As Integer = -1
#End Region

#Region "Methods"
        ''' <summary>
        ''' Copies only Memo and DelFlg, not the key fields or AddFlg. Because Memo goes through its
        ''' setter, different text also sets ModFlg to 1.
        ''' </summary>
        Public Sub CopyProperty(prmDAT As JD_HOJO_MEMO)
            Me.Memo = prmDAT.Memo
            Me.DelFlg = prmDAT.DelFlg
        End Sub

        Public Sub updateD_HOJO_MEMO(ByVal prmDB As clsDB)
            Try
                ' Delete is checked first, so a row that is both new and flagged for deletion
                ' issues a DELETE rather than an INSERT.
                If DelFlg = 1 Then
                    Call Me.DeleteData(prmDB)
                ElseIf AddFlg = 1 Then
                    Call Me.InsertData(prmDB)
                ElseIf ModFlg = 1 Then
                    Call Me.UpdateData(prmDB)
                End If

                ' These resets run only if the statement did not throw. DelFlg is never reset, so
                ' calling again on a deleted row repeats the DELETE.
                AddFlg = 0
                ModFlg = 0
            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub InsertData(ByVal prmDB As clsDB)
            Try
                Dim sb As New StringBuilder

                'SQL文の設定
                sb.AppendLine(" INSERT INTO D_HOJO_MEMO ( ")
                sb.AppendLine("      JidoId")
                sb.AppendLine("     ,Nendo")
                sb.AppendLine("     ,SubjectCd")
                sb.AppendLine("     ,TangenCd")
                sb.AppendLine("     ,Memo")
                sb.AppendLine(" ) VALUES ( ")
                sb.AppendLine("      " & gfncNullCnvStr(JidoId))
                ' Nendo is not a property; it comes from the global at call time, so it must still
                ' hold the same value when the row is later updated or deleted.
                sb.AppendLine("     ," & gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                sb.AppendLine("     ," & gfncNullCnvInt(SubjectCd.ToString))
                sb.AppendLine("     ," & gfncNullCnvStr(TangenCd))
                sb.AppendLine("     ," & gfncNullCnvStr(Memo))
                sb.AppendLine(" ) ")

                prmDB.Execute(sb.ToString, False)

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub UpdateData(ByVal prmDB As clsDB)
            Try
                Dim sb As New StringBuilder

                'SQL文の設定
                sb.AppendLine(" UPDATE D_HOJO_MEMO SET ")
                ' Only Memo is rewritten; the four key columns just select the row.
                sb.AppendLine("      Memo = " & gfncNullCnvStr(Memo))
                sb.AppendLine(" WHERE ")
                ' 0 = 0 is always true, so every real condition that follows can start with AND.
                sb.AppendLine("     0 = 0 ")
                sb.AppendLine(" AND ")
                sb.AppendLine("     JidoId = " & gfncNullCnvStr(JidoId))
                sb.AppendLine(" AND ")
                sb.AppendLine("     Nendo = " & gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                sb.AppendLine(" AND ")
                sb.AppendLine("     SubjectCd = " & gfncNullCnvInt(SubjectCd.ToString))
                sb.AppendLine(" AND ")
                sb.AppendLine("     TangenCd = " & gfncNullCnvStr(TangenCd))

                prmDB.Execute(sb.ToString, False)

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub DeleteData(ByVal prmDB As clsDB)
            Try
                Dim sb As New StringBuilder

                'SQL文の設定
                sb.AppendLine(" DELETE FROM D_HOJO_MEMO ")
                sb.AppendLine(" WHERE ")
                sb.AppendLine("     0 = 0 ")
                sb.AppendLine(" AND ")
                ' Matches the same four key columns as UpdateData.
                sb.AppendLine("     JidoId = " & gfncNullCnvStr(JidoId))
                sb.AppendLine(" AND ")
                sb.AppendLine("     Nendo = " & gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                sb.AppendLine(" AND ")
                sb.AppendLine("     SubjectCd = " & gfncNullCnvInt(SubjectCd.ToString))
                sb.AppendLine(" AND ")
                sb.AppendLine("     TangenCd = " & gfncNullCnvStr(TangenCd))

                prmDB.Execute(sb.ToString, False)

            Catch ex As Exception
                Throw
            End Try

        End Sub
#End Region

    End Class
