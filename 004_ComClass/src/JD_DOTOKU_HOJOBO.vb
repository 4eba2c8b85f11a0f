' Holds one D_DOTOKU_HOJOBO row, keyed by automatic-scoring ID, year, material code, term and
' sequence number, with a lesson date and a string of checkpoint flags. The flag string is read
' and written by checkpoint sequence number through GetCheckPointValue and SetCheckPointValue. It
' is converted to and from "・"-joined checkpoint names using a LIST_TC_DOTOKU_CHECKPOINT. Changes
' to the date or flags raise ModFlg through the setters. updateD_DOTOKU_HOJOBO treats an empty or
' all-zero flag string as a deletion and otherwise inserts or updates.
Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL
Imports ComTeacher

Public Class JD_DOTOKU_HOJOBO

    ''' <summary>教師ID</summary>
    Public Property TeacherId As String = String.Empty
    ''' <summary>年</summary>
    Public Property Nen As Integer = -1
    ''' <summary>クラスID</summary>
    Public Property ClassId As String = String.Empty
    ''' <summary>自動採点ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>学期</summary>
    Public Property Gaki As Integer = -1
    ''' <summary>教材コード</summary>
    Public Property KyozaiCd As String = String.Empty
    ''' <summary>連番</summary>
    Public Property RenNo As Integer = -1
    ''' <summary>授業日</summary>
    Private _Jyugyobi As String = String.Empty
    Public Property Jyugyobi As String
        Get
            Return _Jyugyobi
        End Get
        Set(value As String)
            If value <> _Jyugyobi Then
                _Jyugyobi = value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>チェックポイント</summary>
    Private _CheckPoint As String = String.Empty
    ''' <summary>
    ''' Each character is '0' or '1'; the character at index n-1 holds checkpoint sequence number n.
    ''' </summary>
    Public Property CheckPoint As String
        Get
            Return _CheckPoint
        End Get
        Set(value As String)
            If value <> _CheckPoint Then
                _CheckPoint = value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property AddFlg As Integer = 1
    Public Property ModFlg As Integer = -1
    Public Property DelFlg As Integer = -1

#Region "処理クラス"

    ''' <summary>
    ''' プロパティのコピー
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As ComClass.JD_DOTOKU_HOJOBO)
        ' Only the date and the flag string are copied, through their setters, so ModFlg rises
        ' only if they differ. Key fields and AddFlg are not copied.
        Me.Jyugyobi = prmDAT.Jyugyobi
        Me.CheckPoint = prmDAT.CheckPoint

        Me.DelFlg = prmDAT.DelFlg
    End Sub

    ''' <summary>
    ''' チェックポイント文字列に変換する
    ''' </summary>
    ''' <param name="prmL_TC_DOTOKU_CHECKPOINT">動画チェックポイントリスト</param>
    Public Function GetCheckPointString(ByVal prmL_TC_DOTOKU_CHECKPOINT As ComTeacher.LIST_TC_DOTOKU_CHECKPOINT) As String

        If String.IsNullOrEmpty(Me.CheckPoint) Then Return String.Empty
        Dim strRtn As String = String.Empty
        ' Example: with CheckPoint "1010000000", positions 1 and 3 are looked up and their CPNm
        ' values are joined as name1・name3. Each '0' character is skipped.
        For i As Integer = 0 To Me.CheckPoint.Length - 1
            If Me.CheckPoint.Substring(i, 1) = "1" Then
                If Not String.IsNullOrEmpty(strRtn) Then
                    strRtn &= "・"
                End If

                Dim q As ComTeacher.TC_DOTOKU_CHECKPOINT
                q = prmL_TC_DOTOKU_CHECKPOINT.FindData(i + 1)
                strRtn &= q.CPNm

            End If
        Next
        Return strRtn
    End Function

    ''' <summary>
    ''' チェックポイント文字列の値をセットする
    ''' </summary>
    ''' <param name="prmL_TC_DOTOKU_CHECKPOINT">動画チェックポイントリスト</param>
    Public Sub SetCheckPointValue(ByVal prmL_TC_DOTOKU_CHECKPOINT As ComTeacher.LIST_TC_DOTOKU_CHECKPOINT, ByVal strText As String)

        Dim strWord() As String = strText.Split("・"c)

        ' Resetting first clears every name missing from strText. Because the reset goes through
        ' the setter, ModFlg can end at 1 even when the final string equals the starting one.
        Me.CheckPoint = "0000000000"

        For Each tempWord As String In strWord
            For Each q As TC_DOTOKU_CHECKPOINT In prmL_TC_DOTOKU_CHECKPOINT.LIST
                If q.CPNm = tempWord Then
                    ' The item's RenNo decides the position. Words matching no CPNm are ignored,
                    ' and repeated words just set the same flag again.
                    Me.SetCheckPointValue(q.RenNo, True)

                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' 指定した連番のフラグの値を返す
    ''' </summary>
    ''' <param name="intRenNo">連番</param>
    Public Function GetCheckPointValue(ByVal intRenNo As Integer) As Boolean

        If String.IsNullOrEmpty(Me.CheckPoint) Then Return False
        Dim blnRtn As Boolean = False
        ' intRenNo is 1-based and must not exceed the string's length, otherwise Substring throws.
        If Me.CheckPoint.Substring(intRenNo - 1, 1) = "1" Then
            blnRtn = True
        End If
        Return blnRtn
    End Function

    ''' <summary>
    ''' 指定した連番のフラグに値をセットする
    ''' </summary>
    ''' <param name="intRenNo">連番</param>
    ''' <param name="blnFlag">フラグ</param>
    Public Sub SetCheckPointValue(ByVal intRenNo As Integer, ByVal blnFlag As Boolean)

        '未設定の場合は初期値をセットする
        If String.IsNullOrEmpty(Me.CheckPoint) Then Me.CheckPoint = "0000000000"

        ' The string is edited as a char array and then written back through the setter. For
        ' example, RenNo 3 with True turns "0000000000" into "0010000000". A RenNo outside 1 to
        ' the string's length throws an index error.
        Dim chr() As Char = Me.CheckPoint.ToCharArray

        If blnFlag Then
            chr(intRenNo - 1) = "1"c
        Else
            chr(intRenNo - 1) = "0"c
        End If

        Me.CheckPoint = New String(chr)

    End Sub

    Public Property JyugyobiDate As Date

        Get
            ' Now is only returned, not stored, so reading this property with no date changes
            ' neither Jyugyobi nor ModFlg.
            If String.IsNullOrEmpty(Jyugyobi) Then
                Return Now
            Else
                ' The date is parsed as yyyyMMdd: characters 0-3 are the year, 4-5 the month, and
                ' the rest the day. Non-numeric text makes CInt throw.
                Return New Date(CInt(Jyugyobi.Substring(0, 4)), _
                                CInt(Jyugyobi.Substring(4, 2)), _
                                CInt(Jyugyobi.Substring(6)))
            End If
        End Get
        Set(value As Date)
            ' The date is formatted back to yyyyMMdd via the Jyugyobi setter, so ModFlg rises only
            ' when the date actually changes.
            Me.Jyugyobi = value.ToString("yyyyMMdd")
        End Set
    End Property


    ''' <summary>
    ''' インサート・アップデート・デリート処理
    ''' </summary>
    Public Sub updateD_DOTOKU_HOJOBO(ByVal prmDB As clsDB)
        Try
            ' An empty flag string, or exactly ten '0' characters, counts as a deletion even when
            ' DelFlg is not 1. An all-zero string of any other length does not match.
            Dim blnDel As Boolean = (Me.DelFlg = 1)
            '全てのチェックポイントがフォールスだったら削除
            If String.IsNullOrEmpty(Me.CheckPoint) OrElse Me.CheckPoint = "0000000000" Then
                blnDel = True
            End If

            If blnDel Then
                'デリートフラグが立っていて追加フラグが立ってない場合は削除
                If Me.AddFlg <> 1 Then
                    Me.DeleteData(prmDB)
                End If
            ElseIf Me.AddFlg = 1 Then
                '追加
                Me.InsertData(prmDB)
            ElseIf Me.ModFlg = 1 Then
                '変更
                Me.UpdateData(prmDB)
            End If

            ' The flags are cleared only after success. After the delete branch the row is absent,
            ' so AddFlg stays set and a later save with checkpoints set inserts it.
            Me.AddFlg = If(blnDel, 1, 0)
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
            ' Nendo comes from the global year at save time. The five key columns here must match
            ' the WHERE clauses of UpdateData and DeleteData.
            strSQL.AppendLine(" INSERT INTO D_DOTOKU_HOJOBO ( ")
            strSQL.AppendLine("      JidoId ")
            strSQL.AppendLine("     ,Nendo ")
            strSQL.AppendLine("     ,KyozaiCd")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,RenNo")
            strSQL.AppendLine("     ,Jyugyobi")
            strSQL.AppendLine("     ,CheckPoint")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.KyozaiCd))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.Jyugyobi))
            strSQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(Me.CheckPoint.ToString))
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
            ' Only the date and the flags change; the five key columns stay as they are.
            strSQL.AppendLine(" UPDATE D_DOTOKU_HOJOBO ")
            strSQL.AppendLine(" SET ")
            strSQL.AppendLine("      Jyugyobi = " & clsUtil.gfncNullCnvStr(Me.Jyugyobi))
            strSQL.AppendLine("     ,CheckPoint = " & clsUtil.gfncNullCnvStr(Me.CheckPoint))
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     KyozaiCd = " & clsUtil.gfncNullCnvStr(Me.KyozaiCd))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     RenNo = " & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))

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
            strSQL.AppendLine(" DELETE FROM D_DOTOKU_HOJOBO ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     KyozaiCd = " & clsUtil.gfncNullCnvStr(Me.KyozaiCd))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     RenNo = " & clsUtil.gfncNullCnvInt(Me.RenNo.ToString))

            prmDB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            '例外処理はコールもとで実行
            Throw

        End Try
    End Sub

#End Region
End Class
