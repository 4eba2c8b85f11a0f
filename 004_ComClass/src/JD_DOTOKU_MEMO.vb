' Holds one memo row of table D_DOTOKU_MEMO and writes it back with SQL built as text. The row is
' keyed by JidoId, KyozaiCd and the global GL.clsGlobal.G_Nendo value. The Memo and Jyugyobi
' setters raise ModFlg only when the value really changes. In updateD_DOTOKU_MEMO, AddFlg, ModFlg
' and DelFlg decide whether the row is deleted, inserted or updated, and the flags are then reset.
' A second call with no edits writes nothing unless DelFlg is 1 or Memo is empty.
Option Explicit On
Option Strict On

Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare

Public Class JD_DOTOKU_MEMO
    Public Property JidoId As String = String.Empty
    Public Property KyozaiCd As String = String.Empty
    Private _Memo As String = String.Empty
    Private _Jyugyobi As String = String.Empty
    ''' <summary>
    ''' A new instance counts as an insert until updateD_DOTOKU_MEMO has run once, which sets
    ''' AddFlg and ModFlg to 0; after a delete AddFlg goes back to 1.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    ''' <summary>
    ''' -1 means "not yet decided"; only the value 1 triggers an update or delete, and
    ''' updateD_DOTOKU_MEMO sets it to 0 after a write.
    ''' </summary>
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

    Public Property Memo As String
        Get
            Return _Memo
        End Get
        Set(value As String)
            ' Assigning the same text is a no-op, so reloading an unchanged value does not mark
            ' the row as modified.
            If value = _Memo Then
            Else
                _Memo = value
                ModFlg = 1
                ' Giving the memo new text cancels a pending delete, so an emptied-then-refilled
                ' memo is written again instead of removed.
                DelFlg = -1
            End If
        End Set
    End Property

    Public Property Jyugyobi As String
        Get
            Return _Jyugyobi
        End Get
        Set(value As String)
            If value = _Jyugyobi Then
            Else
                _Jyugyobi = value
                ' Unlike Memo, a changed Jyugyobi leaves DelFlg alone, so a pending delete still
                ' wins.
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Order matters: the Memo setter may reset DelFlg to -1, and the last line then overwrites it
    ''' with the source's DelFlg. Only values that differ raise ModFlg; the key fields JidoId and
    ''' KyozaiCd are not copied.
    ''' </summary>
    Public Sub CopyProperty(prmDAT As JD_DOTOKU_MEMO)
        Me.Memo = prmDAT.Memo
        Me.Jyugyobi = prmDAT.Jyugyobi
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>日付化した授業日プロパティ</summary>
    Public Property JyugyobiDate As Date
        Get
            ' An empty Jyugyobi reads as the current date and time rather than throwing.
            If String.IsNullOrEmpty(Me.Jyugyobi) Then Return Now

            ' Expects yyyyMMdd text: characters 1-4 are the year, 5-6 the month, and everything
            ' from the seventh character on is the day. A non-empty value shorter than six
            ' characters makes Substring throw.
            Dim ret As New DateTime _
                            (CInt(Me.Jyugyobi.Substring(0, 4)),
                             CInt(Me.Jyugyobi.Substring(4, 2)),
                             CInt(Me.Jyugyobi.Substring(6)))
            Return ret
        End Get
        Set(value As Date)
            ' Goes through the Jyugyobi setter, so storing a different day also raises ModFlg.
            Me.Jyugyobi = value.ToString("yyyyMMdd")
        End Set
    End Property

    ''' <summary>
    '''  D_DOTOKU_MEMOテーブルを更新する(データ更新可能な個人所見のみ使用可能） 
    ''' </summary>
    Public Sub updateD_DOTOKU_MEMO(prmDB As clsDB)

        Try
            ' An empty memo is always turned into a delete, whatever the other flags say.
            If String.IsNullOrEmpty(Me.Memo) Then
                'コメントがない場合は登録しても仕方がないので、削除扱い
                Me.DelFlg = 1
            End If
            ' Delete takes priority over insert, and insert over update. A new instance therefore
            ' inserts even if ModFlg was also raised by its setters.
            If Me.DelFlg = 1 Then
                DeleteData(prmDB)
            ElseIf Me.AddFlg = 1 Then
                InsertData(prmDB)
            ElseIf Me.ModFlg = 1 Then
                UpdateData(prmDB)
            End If
            ' After a delete AddFlg returns to 1, so refilling the memo later inserts a fresh row.
            ' DelFlg itself is not cleared here.
            Me.AddFlg = If(Me.DelFlg = 1, 1, 0)
            Me.ModFlg = 0

        Catch ex As Exception
            ' The exception is rethrown unchanged. Because the flag lines above are skipped when
            ' Execute fails, a retry repeats the same action.
            Throw
        End Try
    End Sub

    Private Sub InsertData(prmDB As clsDB)
        Try
            Dim sbSQL As New StringBuilder

            sbSQL.AppendLine(" INSERT INTO D_DOTOKU_MEMO ( ")
            sbSQL.AppendLine("      JidoId")
            sbSQL.AppendLine("     ,Nendo")
            sbSQL.AppendLine("     ,KyozaiCd")
            sbSQL.AppendLine("     ,Memo")
            sbSQL.AppendLine("     ,Jyugyobi")
            sbSQL.AppendLine(" ) VALUES ( ")
            sbSQL.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo is not a field of this class; it comes from GL.clsGlobal.G_Nendo at the moment
            ' of the write.
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.KyozaiCd))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Memo))
            sbSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Jyugyobi))
            sbSQL.AppendLine(" ) ")

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '   UPDATE文の作成
    Private Sub UpdateData(prmDB As clsDB)
        Try
            Dim sbSQL As New StringBuilder

            sbSQL.AppendLine(" UPDATE D_DOTOKU_MEMO SET ")
            ' Only Memo and Jyugyobi are written; the key columns stay as they are.
            sbSQL.AppendLine("      Memo = " & clsUtil.gfncNullCnvStr(Me.Memo))
            sbSQL.AppendLine("     ,Jyugyobi = " & clsUtil.gfncNullCnvStr(Me.Jyugyobi))
            sbSQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every key condition below start with AND.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     KyozaiCd = " & clsUtil.gfncNullCnvStr(Me.KyozaiCd))

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '   削除文の作成
    Private Sub DeleteData(prmDB As clsDB)
        Try
            Dim sbSQL As New StringBuilder

            ' Removes the row with the same three-part key used by UpdateData, including the
            ' current global G_Nendo.
            sbSQL.AppendLine(" DELETE FROM D_DOTOKU_MEMO ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     KyozaiCd = " & clsUtil.gfncNullCnvStr(Me.KyozaiCd))

            prmDB.Execute(sbSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
