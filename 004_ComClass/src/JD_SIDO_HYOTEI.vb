Imports System.Text
Imports ComLib.DB

''' <summary>
''' 児童指導記録Class
''' </summary>
Public Class JD_SIDO_HYOTEI

#Region "プロパティ宣言"
    ''' <summary>児童ID(PK)</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>学期(PK)</summary>
    Public Property Gaki As Integer = -1
    ''' <summary>教科コード(PK)</summary>
    Public Property SubjectCd As Integer = -1

    ''' <summary>
    ''' Starts at -1, so on a new object any assignment other than -1 marks it modified. For
    ''' example, Hyotei = 3 stores 3 and sets ModFlg to 1, while assigning 3 again leaves ModFlg
    ''' unchanged.
    ''' </summary>
    Dim _Hyotei As Integer = -1
    Dim _KakuteiFlg As Integer = -1

    ''' <summary>評定</summary>
    Public Property Hyotei As Integer
        Get
            Return Me._Hyotei
        End Get
        Set(value As Integer)
            ' Only a real change sets ModFlg. Re-assigning the current value leaves the object
            ' unmarked, so updateD_SIDO_HYOTEI does not rewrite a row whose values did not move.
            If value <> Me._Hyotei Then
                Me._Hyotei = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>確定フラグ</summary>
    Public Property KakuteiFlg As Integer
        Get
            Return Me._KakuteiFlg
        End Get
        Set(value As Integer)
            ' Same change check as Hyotei: KakuteiFlg and Hyotei are the only two values that can
            ' mark this record modified.
            If value <> Me._KakuteiFlg Then
                Me._KakuteiFlg = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' A new object counts as a row to insert. An object that stands for an existing row needs
    ''' AddFlg set to 0 before saving, or updateD_SIDO_HYOTEI issues an INSERT instead of an UPDATE.
    ''' </summary>
    Public Property AddFlg As Integer = 1
    ''' <summary>
    ''' Set to 1 only by the Hyotei and KakuteiFlg setters, and set back to 0 after a save.
    ''' </summary>
    Public Property ModFlg As Integer = -1
    ''' <summary>
    ''' Checked before AddFlg and ModFlg in updateD_SIDO_HYOTEI, and never reset by the save.
    ''' </summary>
    Public Property DelFlg As Integer = -1
#End Region

    ''' <summary>
    ''' Copies only the editable values and DelFlg, leaving the key properties and AddFlg of this
    ''' object as they were. The values go through the property setters, so ModFlg turns to 1 only
    ''' when Hyotei or KakuteiFlg actually differ.
    ''' </summary>
    Public Sub CopyProperty(prmDAT As JD_SIDO_HYOTEI)
        Me.Hyotei = prmDAT.Hyotei
        Me.KakuteiFlg = prmDAT.KakuteiFlg
        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    '''  データベース更新
    ''' </summary>
    Public Sub updateD_SIDO_HYOTEI(ByVal prmDB As clsDB)

        ' At most one statement runs, and delete wins over insert, which wins over update. With
        ' AddFlg = 1 and ModFlg = 1, only the INSERT runs, and it already carries the current
        ' Hyotei and KakuteiFlg.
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
            ' Reached only when the statement did not throw. A second save with no further changes
            ' therefore does nothing, unless DelFlg is still 1, which issues the DELETE again.
            Me.ModFlg = 0

        Catch ex As Exception
            ' Rethrows with the original stack trace and leaves every flag untouched, so the same
            ' object can be saved again.
            Throw
        End Try

    End Sub

    ''' <summary>
    '''  INSERT文実行
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As clsDB)

        Try

            Dim strSQL As New StringBuilder

            strSQL.AppendLine(" INSERT INTO D_SIDO_HYOTEI ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,SubjectCd")
            strSQL.AppendLine("     ,Hyotei")
            strSQL.AppendLine("     ,KakuteiFlg")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo is not held by this object. It is read from ComShare.GL.clsGlobal.G_Nendo when
            ' the statement is built, so the row's key depends on that global at save time.
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Hyotei.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))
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

            strSQL.AppendLine(" UPDATE D_SIDO_HYOTEI SET ")
            strSQL.AppendLine("      Hyotei = " & ComShare.clsUtil.gfncNullCnvInt(Me.Hyotei.ToString))
            strSQL.AppendLine("     ,KakuteiFlg = " & ComShare.clsUtil.gfncNullCnvInt(Me.KakuteiFlg.ToString))
            strSQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every key condition below follow a uniform AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' The row is found by JidoId, Nendo, Gaki and SubjectCd. Only Hyotei and KakuteiFlg
            ' are written, so a changed key property cannot be saved through this statement.
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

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

            ' Uses the same four-column key as UpdateData, with Nendo again taken from the global.
            strSQL.AppendLine(" DELETE FROM D_SIDO_HYOTEI ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     SubjectCd = " & ComShare.clsUtil.gfncNullCnvInt(Me.SubjectCd.ToString))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw

        End Try

    End Sub

End Class
