Imports System.Text
Imports ComLib.DB

''' <summary>
''' 診断短冊Class
''' </summary>
Public Class JD_SINDAN_TAN

#Region "プロパティ宣言"
    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>短冊コード</summary>
    Public Property TangenCd As String = String.Empty

    ''' <summary>
    ''' Starts at -1, so any first assignment other than -1 marks the record modified. Unlike in the
    ''' record classes keyed by SubjectCd, SubjectCd here is an editable value.
    ''' </summary>
    Dim _SubjectCd As Integer = -1
    Dim _Sindanbun As String = String.Empty

    ''' <summary>教科コード</summary>
    Public Property SubjectCd As Integer
        Get
            Return Me._SubjectCd
        End Get
        Set(value As Integer)
            If value <> Me._SubjectCd Then
                Me._SubjectCd = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>診断文</summary>
    Public Property Sindanbun As String
        Get
            Return Me._Sindanbun
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing as equal to String.Empty. Assigning Nothing
            ' while the value is empty therefore leaves ModFlg unchanged.
            If value <> Me._Sindanbun Then
                Me._Sindanbun = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' A new object is inserted on its first save. A caller that loads an existing row needs AddFlg
    ''' set to 0 so that updateD_SINDAN_TAN runs an UPDATE instead.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

#End Region

    ''' <summary>
    ''' Copies SubjectCd, Sindanbun and DelFlg through the setters, so ModFlg becomes 1 only if
    ''' SubjectCd or Sindanbun differ. JidoId, TangenCd and AddFlg stay as they were.
    ''' </summary>
    Public Sub CopyProperty(prmDAT As JD_SINDAN_TAN)
        Me.SubjectCd = prmDAT.SubjectCd
        Me.Sindanbun = prmDAT.Sindanbun
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    '''  データベース更新
    ''' </summary>
    Public Sub updateD_SINDAN_TAN(ByVal prmDB As clsDB)

        ' Delete takes priority over insert, and insert over update. An object with AddFlg = 1 is
        ' inserted with its current values even when ModFlg is also 1.
        Try

            'データ削除
            If Me.DelFlg = 1 Then
                '削除
                DeleteData(prmDB)

                'データ追加
            ElseIf Me.AddFlg = 1 Then

                '追加
                InsertData(prmDB)

                'データ更新
            ElseIf Me.ModFlg = 1 Then

                '更新
                UpdateData(prmDB)

            End If

            '各種フラグ初期化
            Me.AddFlg = 0
            ' Skipped if the statement throws, so the flags survive a failed save. DelFlg stays 1
            ' after a delete, and the next save deletes again.
            Me.ModFlg = 0

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    '''  INSERT文実行
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As clsDB)

        Try

            Dim strSQL As New StringBuilder

            strSQL.AppendLine(" INSERT INTO D_SINDAN_TAN ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,SubjectCd")
            strSQL.AppendLine("     ,TangenCd")
            strSQL.AppendLine("     ,Sindanbun")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo comes from ComShare.GL.clsGlobal.G_Nendo at save time and is not stored on
            ' this object.
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.TangenCd))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Sindanbun))
            strSQL.AppendLine(" ) ")

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    '''  UPDATE文実行
    ''' </summary>
    Private Sub UpdateData(ByVal prmDB As clsDB)

        Try

            Dim strSQL As New StringBuilder

            strSQL.AppendLine(" UPDATE D_SINDAN_TAN SET ")
            ' SubjectCd is written here rather than used in the WHERE clause, so changing it moves
            ' the row to another subject while keeping its key.
            strSQL.AppendLine("      SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine("     ,Sindanbun = " & ComShare.clsUtil.gfncNullCnvStr(Me.Sindanbun))
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' The row is found by JidoId, Nendo and TangenCd only. A changed TangenCd or JidoId
            ' would target a different row.
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     TangenCd = " & ComShare.clsUtil.gfncNullCnvStr(Me.TangenCd))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    '''  DELETE文実行
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As clsDB)

        Try

            Dim strSQL As New StringBuilder

            ' Deletes by the same three-column key as UpdateData, so SubjectCd plays no part in
            ' choosing the row.
            strSQL.AppendLine(" DELETE FROM D_SINDAN_TAN ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     TangenCd = " & ComShare.clsUtil.gfncNullCnvStr(Me.TangenCd))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
