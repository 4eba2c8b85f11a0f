' Loads one guidance-note row per child for the global Nendo into LIST, lets callers look up and
' change entries in memory, and writes LIST back to D_SIDO_TOKUGAKU. The constructor stores the DB
' object and fills LIST through SelectList, which copies each row that SelectData returns into a
' JD_SIDO_TOKUGAKU. FindData and SetData both search LIST by writing the key into the shared
' _FindStructure field and then calling List.FindAll with Find as the predicate, so the key must
' be set immediately before each FindAll. updateD_SIDO_TOKUGAKU queries the table for each entry
' to choose between INSERT and UPDATE. Errors are not handled here; the Try blocks pass them
' unchanged to the caller.
Imports System.Text
Imports ComLib.DB
Imports ComShare
''' <summary>
''' 指導特記事項のリストクラスです。
''' </summary>
''' <remarks></remarks>
Public Class LIST_JD_SIDO_TOKUGAKU

    ''' <summary>
    ''' リスト本文
    ''' </summary>
    Public Property LIST As List(Of JD_SIDO_TOKUGAKU) = Nothing

    ''' <summary>
    ''' DBアクセス
    ''' </summary>
    ''' <remarks></remarks>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' 検索構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>児童ID</summary>
        Dim JidoId As String
    End Structure

    ''' <summary>
    ''' 検索構造体変数
    ''' </summary>
    ''' <remarks></remarks>
    Private _FindStructure As New FindStructure

#Region " 生徒一覧取得メソッド(指定クラスコード) "

    ''' <summary>
    ''' 生徒一覧取得メソッド
    ''' </summary>
    ''' <param name="prmDB">ＤＢアクセスインスタンス</param>
    ''' <param name="prmClassId">クラスコード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)

        ' _DB must be assigned before SelectList runs, because SelectData queries through it. A
        ' failure while loading leaves the constructor by exception, so the caller never receives
        ' a partly loaded list.
        Try
            _DB = prmDB
            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 生徒一覧取得メソッド
    ''' </summary>
    ''' <param name="prmClassId">クラスコード</param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String)

        Dim dtTable As DataTable
        Try
            ' A new list is created on every load. When the query matches no rows, LIST is an
            ' empty list rather than Nothing.
            Me.LIST = New List(Of JD_SIDO_TOKUGAKU)
            dtTable = SelectData(prmClassId)

            For Each dtRow As DataRow In dtTable.Rows
                ' 生徒一覧行データクラス作成
                Dim DAT As New JD_SIDO_TOKUGAKU
                ' Each column goes through ToString, so a NULL value (DBNull) becomes an empty
                ' string rather than Nothing.
                DAT.JidoId = dtRow("JidoId").ToString
                DAT.Hyoka = dtRow("Hyoka").ToString
                DAT.Hyoka1 = dtRow("Hyoka1").ToString
                DAT.Hyoka2 = dtRow("Hyoka2").ToString
                DAT.Hyoka3 = dtRow("Hyoka3").ToString
                DAT.Hyoka4 = dtRow("Hyoka4").ToString
                DAT.Hyoka5 = dtRow("Hyoka5").ToString
                DAT.Hyoka6 = dtRow("Hyoka6").ToString
                DAT.Hyoka7 = dtRow("Hyoka7").ToString
                DAT.Hyoka8 = dtRow("Hyoka8").ToString
                ' HyokaRead keeps Hyoka as it was loaded. SetData compares incoming values with
                ' this copy, not with the current Hyoka, to decide whether to flag an entry.
                DAT.HyokaRead = DAT.Hyoka
                Me.LIST.Add(DAT)
            Next

        Catch ex As Exception
            Throw
        Finally
            ' dtTable is still Nothing if SelectData threw, which is why it is checked before
            ' disposing. Every row has already been copied into its own object, so disposing the
            ' table does not affect LIST.
            If dtTable IsNot Nothing Then
                dtTable.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region " 生徒一覧取得メソッド(指定クラスコード・サブクラスコード) "

    ''' <summary>
    ''' Joins class membership (D_JIDO_CLASS) with the notes for the global Nendo. With a class id,
    ''' only that class is returned, ordered by MeiboNo. With an empty or Nothing id, M_CLASS is
    ''' joined so that every class of type クラス in the global Nen is returned, ordered by Kumi,
    ''' ClassId and MeiboNo. Because the joins are INNER, children without a note row for the year
    ''' are left out.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        SelectData = Nothing

        Dim SQL As New StringBuilder

        Try


            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.Hyoka")
            SQL.AppendLine("     ,B.Hyoka1")
            SQL.AppendLine("     ,B.Hyoka2")
            SQL.AppendLine("     ,B.Hyoka3")
            SQL.AppendLine("     ,B.Hyoka4")
            SQL.AppendLine("     ,B.Hyoka5")
            SQL.AppendLine("     ,B.Hyoka6")
            SQL.AppendLine("     ,B.Hyoka7")
            SQL.AppendLine("     ,B.Hyoka8")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_SIDO_TOKUGAKU B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            SQL.AppendLine(" AND ")
            ' The year condition sits in the ON clause; with an INNER JOIN this filters the same
            ' way a WHERE condition would.
            SQL.AppendLine("     B.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            ' M_CLASS is joined only when no class id is given, because the class-type filter, the
            ' grade filter and the Kumi ordering all read it. The same IsNullOrEmpty test decides
            ' the WHERE and ORDER BY parts below, so all three must stay in step.
            If String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true and lets each following condition start with AND, whichever
            ' branch adds it.
            SQL.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                ' The class-type value is produced by CS.InputCharTypeExtend.ToID from the enum
                ' member and is appended through gfncNullCnvInt.
                SQL.AppendLine("     C.ClassKbn = " & clsUtil.gfncNullCnvInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.クラス)))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
            End If

            SQL.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                ' クラス指定時の並び順
                SQL.AppendLine("      A.MeiboNo ")
            Else
                ' 全件取得時の並び順
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
            End If

            ' The returned DataTable belongs to the caller; SelectList disposes it.
            SelectData = _DB.Fill(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " データ検索(指定コード) "

    ''' <summary>
    ''' データ検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJidoId As String) As JD_SIDO_TOKUGAKU

        ' Returns the first entry whose JidoId matches. With no match, a new empty
        ' JD_SIDO_TOKUGAKU comes back instead of Nothing, so callers have to inspect its fields.
        ' An empty or Nothing prmJidoId matches every entry, so the first entry of LIST is
        ' returned.
        Try
            ' 検索構造体に設定
            _FindStructure.JidoId = prmJidoId
            ' 一致するデータを取得
            Dim DAT As List(Of JD_SIDO_TOKUGAKU) = Me.LIST.FindAll(AddressOf Find)
            If DAT.Count = 0 Then
                Return New JD_SIDO_TOKUGAKU
            End If
            ' データ返し
            Return DAT(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " データ検索(データ検索用メソッド) "

    ''' <summary>
    ''' データ検索(データ検索用メソッド)
    ''' </summary>
    ''' <param name="x">検索用データクラス</param>
    ''' <returns>比較結果(True:一致 False:不一致)</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_SIDO_TOKUGAKU) As Boolean

        ' Find serves as the FindAll predicate and reads its key from _FindStructure, which the
        ' caller must have set. An empty key acts as a wildcard. The counter must equal 1, the
        ' number of conditions tested.
        Try
            Dim iResult As Integer = 0

            '　児童ID
            If x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId) Then
                iResult += 1
            End If
            '　すべてが一致する場合のみデータ返し
            If iResult = 1 Then Return True
            ' データ無し
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " データセット "

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <param name="prmDAT">検索用データクラス</param>
    ''' <remarks>リストの値とクラスの値が異なる場合、更新フラグをオンにしてクラスの値をセット</remarks>
    Public Sub SetData(ByVal prmDAT As JD_SIDO_TOKUGAKU)

        ' 検索条件をセット
        _FindStructure.JidoId = prmDAT.JidoId
        ' The lookup uses JidoId only. An empty JidoId in prmDAT matches every entry, so the first
        ' entry in LIST would be the one compared and changed.
        Dim datList As List(Of JD_SIDO_TOKUGAKU) = Me.LIST.FindAll(AddressOf Find)

        ' データが無い場合、追加
        If datList.Count = 0 Then
            ' With no existing entry, prmDAT is flagged with UpdFlg 1 and appended to LIST as
            ' given.
            prmDAT.UpdFlg = 1
            Me.LIST.Add(prmDAT)

            Exit Sub
        End If

        ' 値が異なる場合、値を更新
        If datList(0).HyokaRead <> prmDAT.Hyoka Then
            ' Only Hyoka is carried over to an existing entry; Hyoka1 to Hyoka8 of prmDAT are not
            ' used here. Example: loaded Hyoka "A" and incoming "B" set UpdFlg to 1 and Hyoka to
            ' "B". A later call with "A" equals HyokaRead, so the entry is left unchanged.
            datList(0).UpdFlg = 1
            datList(0).Hyoka = prmDAT.Hyoka
        End If

    End Sub

#End Region

#Region " DB更新(更新年月日=GL.clsGlobal.Nendo) "

    ''' <summary>
    ''' DB更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_SIDO_TOKUGAKU()

        ' Every entry in LIST is written, whatever its UpdFlg. Each entry costs an existence query
        ' plus one INSERT or UPDATE. An exception stops the loop, and entries processed before it
        ' stay written.
        Try
            ' DB更新   
            For Each DAT In Me.LIST
                Call updateD_SIDO_TOKUGAKU(DAT)
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DB更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_SIDO_TOKUGAKU(ByVal prmDAT As JD_SIDO_TOKUGAKU)

        ' The existence check asks the database for the child and the global Nendo, not LIST. An
        ' entry appended by SetData therefore becomes an UPDATE when a row for that child and year
        ' already exists.
        Try
                ' データの存在チェック
                If Not ExistData(prmDAT) Then
                    ' 新規の場合
                    Call InsertData(prmDAT)
                Else
                    ' 更新の場合
                    Call UpdateData(prmDAT)
                End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ存在チェック
    ''' </summary>
    ''' <param name="prmDAT">指導特記事項クラス</param>
    ''' <returns>
    ''' True：存在する
    ''' False：存在しない
    ''' </returns>
    ''' <remarks></remarks>
    Private Function ExistData(ByVal prmDAT As JD_SIDO_TOKUGAKU) As Boolean

        ExistData = False

        Dim sql As New StringBuilder

        ' A row counts as present when JidoId and the global Nendo both match. Returning inside
        ' Using still disposes the table.
        Try
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      JidoId ")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_SIDO_TOKUGAKU ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sql.AppendLine(" AND ")
            sql.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

            Using dt As DataTable = _DB.Fill(sql.ToString)
                Return (dt.Rows.Count > 0)
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DB挿入
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As JD_SIDO_TOKUGAKU)

        Dim SQL As New StringBuilder

        ' Nendo is taken from GL.clsGlobal.G_Nendo, not from prmDAT. That is the same value used
        ' by SelectData, ExistData and UpdateData, so all four address the same year.
        Try
            ' INSERT用SQLの設定
            SQL.AppendLine(" INSERT INTO D_SIDO_TOKUGAKU ( ")
            SQL.AppendLine("      JidoId")
            SQL.AppendLine("     ,Nendo")
            SQL.AppendLine("     ,Hyoka")
            SQL.AppendLine("     ,Hyoka1")
            SQL.AppendLine("     ,Hyoka2")
            SQL.AppendLine("     ,Hyoka3")
            SQL.AppendLine("     ,Hyoka4")
            SQL.AppendLine("     ,Hyoka5")
            SQL.AppendLine("     ,Hyoka6")
            SQL.AppendLine("     ,Hyoka7")
            SQL.AppendLine("     ,Hyoka8")
            SQL.AppendLine(" ) VALUES ( ")
            SQL.AppendLine("      " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka1))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka2))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka3))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka4))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka5))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka6))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka7))
            SQL.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Hyoka8))
            SQL.AppendLine(" ) ")

            'SQL実行
            _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DB更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDAT As JD_SIDO_TOKUGAKU)

        Dim SQL As New StringBuilder

        ' All nine Hyoka columns are overwritten from prmDAT. JidoId and Nendo appear only in
        ' WHERE, so the key of the row never changes.
        Try
            ' UPDATE用SQLの設定
            SQL.AppendLine(" UPDATE D_SIDO_TOKUGAKU SET ")
            SQL.AppendLine("      Hyoka = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka))
            SQL.AppendLine("     ,Hyoka1 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka1))
            SQL.AppendLine("     ,Hyoka2 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka2))
            SQL.AppendLine("     ,Hyoka3 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka3))
            SQL.AppendLine("     ,Hyoka4 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka4))
            SQL.AppendLine("     ,Hyoka5 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka5))
            SQL.AppendLine("     ,Hyoka6 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka6))
            SQL.AppendLine("     ,Hyoka7 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka7))
            SQL.AppendLine("     ,Hyoka8 = " & clsUtil.gfncNullCnvStr(prmDAT.Hyoka8))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

            'SQL実行
            _DB.Execute(SQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Class
