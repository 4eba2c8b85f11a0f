' Loads every M_CLASS row into LIST through the clsDB constructor, answers lookups on that
' in-memory list, and writes it back. FindList and FindData store their criteria in the single
' _FindStructure field and then run List.FindAll with the Find predicate, so each lookup must
' finish before the next one sets new criteria. CreateData rebuilds LIST from a CL_INFO list and
' appends one row with Nen 9 and Kumi "99" that carries the term count. The Pickup methods leave
' that row out, and GetGakiSei reads it back. updateM_CLASS replaces the table rows for the global
' year with the contents of LIST.
Option Strict On
Option Explicit On

Imports ComLib.DB
Imports System.Text

''' <summary>
''' ZN用クラスリスト
''' </summary>
''' <remarks>M_CLASSを使用</remarks>
Public Class LIST_ZN_CLASS

    ''' <summary>
    ''' Both constructors replace the Nothing default. Callers can also assign it directly, and
    ''' every lookup, pickup and write works on whatever it holds.
    ''' </summary>
    Public Property LIST As List(Of ZN_CLASS) = Nothing
    ''' <summary>ＤＢクラス</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>デフォルトコンストラクタ。</summary>
    Public Sub New()
        ' Leaves _DB as Nothing, so an instance built this way is filled only through CreateData
        ' or LIST, and updateM_CLASS needs the clsDB constructor.
        Me.LIST = New List(Of ZN_CLASS)
    End Sub

    ''' <summary>コンストラクタ。</summary>
    ''' <param name="prmDB">ＤＢクラス</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            ' Loads immediately, so lookups work as soon as construction returns; a database error
            ' propagates out of New.
            Me.SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' リスト取得処理
    ''' </summary>
    Private Sub SelectList()
        '初期処理
        Try
            ' A fresh list is assigned before the query runs, so a failing query leaves LIST empty
            ' or partly filled rather than holding older rows.
            Me.LIST = New List(Of ZN_CLASS)
            '検索処理
            Using dt As DataTable = Me.SelectData()
                ' Rows arrive ordered by Nendo and Nen descending, then by Kumi ascending as the
                ' database collates it.
                For Each dr As DataRow In dt.Rows
                    Dim dat As New ZN_CLASS
                    dat.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    ' Kumi is kept as text, so a database null becomes an empty string through
                    ' DBNull.ToString.
                    dat.Kumi = dr("Kumi").ToString
                    dat.GakiSei = ComShare.clsUtil.gfncNullDefInt(dr("GakiSei").ToString)
                    '   取得結果をリストに格納
                    Me.LIST.Add(dat)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの検索処理
    ''' </summary>
    ''' <returns>検索したデータテーブル</returns>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Try
            '変数定義
            Dim dt As DataTable = Nothing
            Dim sbSQL As New StringBuilder

            'SQL文の設定
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      Nendo")
            sbSQL.AppendLine("     ,Nen")
            sbSQL.AppendLine("     ,Kumi")
            sbSQL.AppendLine("     ,GakiSei")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     M_CLASS ")
            sbSQL.AppendLine(" WHERE ")
            ' This condition is always true, so no rows are filtered; it keeps the WHERE keyword
            ' valid so that further conditions can be added as AND clauses.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      Nendo DESC ")
            sbSQL.AppendLine("     ,Nen DESC ")
            sbSQL.AppendLine("     ,Kumi ")

            'SQLの実行
            dt = _DB.Fill(sbSQL.ToString)

            ' The caller disposes the returned table through its Using block.
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>指定したデータを返す。</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of ZN_CLASS)
        Try
            ' -1 for Nen is the wildcard that Find recognises, so every grade of the given year is
            ' returned.
            Return Me.FindList(prmNendo, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>指定したデータを返す。</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer) As List(Of ZN_CLASS)
        Try
            ' The criteria live in an instance field because the Find predicate receives only the
            ' element, so two lookups running at once on the same instance would overwrite each
            ' other's criteria.
            With _FindStructure
                .Nendo = prmNendo
                .Nen = prmNen
                ' An empty Kumi disables the class filter, so only year and grade are compared.
                .Kumi = String.Empty
            End With
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>指定したデータを返す。データがなければnewして返す。</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmKumi">組</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String) As ZN_CLASS
        Try
            With _FindStructure
                .Nendo = prmNendo
                .Nen = prmNen
                ' Passing an empty prmKumi makes it a wildcard, so the first row of that year and
                ' grade is returned instead of an exact class.
                .Kumi = prmKumi
            End With

            Dim ret As ZN_CLASS
            Dim lstRet As List(Of ZN_CLASS) = Me.LIST.FindAll(AddressOf Find)
            If lstRet.Count = 0 Then
                ' A miss returns a new ZN_CLASS instead of Nothing, and that object is not added
                ' to LIST.
                ret = New ZN_CLASS
            Else
                ' With duplicate keys, the first match in LIST order wins.
                ret = lstRet.Item(0)
            End If
            Return ret
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>検索構造体</summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        Dim Nendo As Integer
        Dim Nen As Integer
        Dim Kumi As String
    End Structure
    ''' <summary>検索用インスタンス</summary>
    Private _FindStructure As New FindStructure
    ''' <summary>はい抜き型関数</summary>
    Private Function Find(ByVal x As ZN_CLASS) As Boolean
        Try
            ' Each of the three conditions passes when the field matches or when the criterion is
            ' the wildcard: -1 for the numbers, Nothing or empty for Kumi. For example, criteria
            ' Nendo 5, Nen -1 and an empty Kumi accept every row of year 5.
            If (x.Nendo = Me._FindStructure.Nendo OrElse Me._FindStructure.Nendo = -1) AndAlso _
                    (x.Nen = Me._FindStructure.Nen OrElse Me._FindStructure.Nen = -1) AndAlso _
                    (x.Kumi = Me._FindStructure.Kumi OrElse String.IsNullOrEmpty(Me._FindStructure.Kumi)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>更新進捗イベント</summary>
    ''' <remarks></remarks>
    Event UpdateProgress()

    ''' <summary>データ更新処理</summary>
    ''' <remarks></remarks>
    Public Sub updateM_CLASS()
        ' The delete runs first, followed by one INSERT per LIST item, each issued as a separate
        ' statement in that order.
        Try
            'レコード削除
            Me.DeleteAllData()

            'レコード追加
            For Each DAT As ZN_CLASS In Me.LIST
                Me.InsertData(DAT)
                ' Raised once per inserted row, so a listener can count up to LIST.Count.
                RaiseEvent UpdateProgress()   'イベント発生処理
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>レコード追加処理</summary>
    ''' <param name="prmDAT">追加するデータ</param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As ZN_CLASS)
        Try
            'SQL作成
            Dim sbSQL As New StringBuilder
            sbSQL.AppendLine(" INSERT INTO M_CLASS ( ")
            sbSQL.AppendLine("      Nendo")
            sbSQL.AppendLine("     ,Nen")
            sbSQL.AppendLine("     ,Kumi")
            sbSQL.AppendLine("     ,GakiSei")
            sbSQL.AppendLine(" ) VALUES ( ")
            ' Values are concatenated in the same column order as the INSERT list: Nendo, Nen,
            ' Kumi, GakiSei.
            sbSQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nendo.ToString))
            sbSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString))
            sbSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Kumi))
            sbSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.GakiSei.ToString))
            sbSQL.AppendLine(" ) ")

            'SQL実行
            _DB.Execute(sbSQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>レコードの全消去処理</summary>
    ''' <remarks></remarks>
    Private Sub DeleteAllData()
        Try
            'SQL作成
            Dim sbSQL As New StringBuilder
            sbSQL.AppendLine(" DELETE FROM M_CLASS ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            ' Only rows of ComShare.GL.clsGlobal.G_Nendo are removed, whatever years LIST holds.
            sbSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

            'SQL実行
            _DB.Execute(sbSQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>指定した出席簿のIDを使用してデータ生成する。</summary>
    ''' <param name="prmL_CL_INFO">表示対象の出席簿クラスデータリスト</param>
    ''' <param name="prmGakiSei"></param>
    ''' <remarks>出席簿クラスの在籍者数分のZN_CLASSを生成する。</remarks>
    Public Sub CreateData(ByVal prmL_CL_INFO As ComClass.LIST_CL_INFO, ByVal prmGakiSei As Integer)
        'クラスの生成
        Me.LIST.Clear()
        ' LIST was cleared above, so the result reflects only prmL_CL_INFO plus the trailing Nen 9
        ' row.
        For Each CL_INFO_DAT As ComClass.CL_INFO In prmL_CL_INFO.LIST
            ' Entries whose ClassKbn text differs from the ID of the regular class category are
            ' skipped and raise no progress event.
            If (CL_INFO_DAT.ClassKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.クラス)) Then
                '通常のクラス以外除く
            Else
                Dim ZN_CLASS_DAT As New ZN_CLASS
                ZN_CLASS_DAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                ZN_CLASS_DAT.Nen = CL_INFO_DAT.Nen
                ZN_CLASS_DAT.Kumi = CL_INFO_DAT.Kumi
                ' Regular classes carry no term count; only the Nen 9 row holds prmGakiSei.
                ZN_CLASS_DAT.GakiSei = 0
                Me.LIST.Add(ZN_CLASS_DAT)

                'イベント発生処理
                RaiseEvent UpdateProgress()
            End If
        Next

        'クラスが生成しきれていない事を有り得ない前提でデータ生成処理
        '無駄な事を行っているが、本来はクラスの情報を作成元とするべきなのを制度を重視して
        '出席簿をもとにしてしまっているため行っているもの
        Dim ZN_CLASS_dat2 As New ZN_CLASS
        ZN_CLASS_dat2.Nendo = ComShare.GL.clsGlobal.G_Nendo
        ' Nen 9 with Kumi "99" marks the row that GetGakiSei reads and that PickupNendo,
        ' PickupNyuugakuNendo and PickupNen leave out. It is added even when no class was kept,
        ' and it raises no progress event.
        ZN_CLASS_dat2.Nen = 9
        ZN_CLASS_dat2.Kumi = "99"
        ZN_CLASS_dat2.GakiSei = prmGakiSei
        Me.LIST.Add(ZN_CLASS_dat2)
    End Sub

    ''' <summary>年度をピックアップ</summary>
    ''' <returns>年度</returns>
    ''' <remarks></remarks>
    Public Function PickupNendo() As Integer()
        Dim ret As New List(Of Integer)
        For Each DAT As ZN_CLASS In Me.LIST
            ' Skips the Nen 9 term-count row; years come back in first-seen LIST order, unsorted.
            If DAT.Nen <> 9 Then
                If ret.Contains(DAT.Nendo) = False Then
                    ret.Add(DAT.Nendo)
                End If
            End If
        Next
        Return ret.ToArray
    End Function

    ''' <summary>年度をピックアップ(入学年度)</summary>
    ''' <returns>年度</returns>
    ''' <remarks></remarks>
    Public Function PickupNyuugakuNendo() As Integer()
        Dim ret As New List(Of Integer)

        '対象年度を抽出
        For Each DAT As ZN_CLASS In Me.LIST
            If DAT.Nen <> 9 Then
                ' Subtracting the grade gives the entry year; for example, Nendo 10 with Nen 3
                ' gives 10 - 3 + 1 = 8.
                Dim nyuugakuNendo As Integer = DAT.Nendo - DAT.Nen + 1 '入学年度
                If ret.Contains(nyuugakuNendo) = False Then
                    ret.Add(nyuugakuNendo)
                End If
            End If
        Next

        'ソート
        For ii As Integer = 0 To ret.Count - 2
            For jj As Integer = ii To ret.Count - 1
                Dim temp1 As Integer = ret.Item(ii)
                Dim temp2 As Integer = ret.Item(jj)
                If temp1 > temp2 Then
                    ret.Item(ii) = temp2
                    ret.Item(jj) = temp1
                End If
            Next
        Next

        Return ret.ToArray
    End Function

    ''' <summary>指定された年度を取得できる年をピックアップ</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <returns>年度</returns>
    ''' <remarks></remarks>
    Public Function PickupNen(ByVal prmNendo As Integer) As Integer()
        Dim ret As New List(Of Integer)
        ' FindList with only the year passes -1 for Nen, so every grade of that year is scanned.
        For Each DAT As ZN_CLASS In Me.FindList(prmNendo)
            If DAT.Nen <> 9 Then
                If ret.Contains(DAT.Nen) = False Then
                    ret.Add(DAT.Nen)
                End If
            End If
        Next
        Return ret.ToArray
    End Function

    ''' <summary>指定された年度&年を取得できる組をピックアップ</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <returns>年度</returns>
    ''' <remarks></remarks>
    Public Function PickupKumi(ByVal prmNendo As Integer, ByVal prmNen As Integer) As String()
        Dim ret As New List(Of String)
        ' Unlike the other Pickup methods, this one does not skip Nen 9, so prmNen 9 or -1 also
        ' returns "99" when that row exists.
        For Each DAT As ZN_CLASS In FindList(prmNendo, prmNen)
            If ret.Contains(DAT.Kumi) = False Then
                ret.Add(DAT.Kumi)
            End If
        Next
        Return ret.ToArray
    End Function

    ''' <summary>指定された年度の最大学期を返す</summary>
    ''' <param name="prmNendo">年度</param>
    ''' <returns>該当年度最大学期(データ無しは0を返す)</returns>
    ''' <remarks></remarks>
    Public Function GetGakiSei(ByVal prmNendo As Integer) As Integer
        ' Looks up the year's Nen 9 / Kumi "99" row. If none exists, FindData returns a new
        ' ZN_CLASS, and a GakiSei of -1 is reported as 0.
        Dim cls As ZN_CLASS = FindData(prmNendo, 9, "99")
        If cls.GakiSei = -1 Then
            Return 0
        Else
            Return cls.GakiSei
        End If
    End Function

    ''' <summary>クラスを学年似組順にソート</summary>
    ''' <remarks></remarks>
    Public Sub Sort()
        ' Orders rows by Nendo descending, then Nen descending, then Kumi ascending as strings, so
        ' "10" sorts before "9". Each pair ii < jj is compared and swapped in place, and LIST(ii)
        ' is read again on every jj.
        For ii As Integer = 0 To Me.LIST.Count - 1

            For jj As Integer = ii + 1 To Me.LIST.Count - 1
                Dim cls1 As ZN_CLASS = Me.LIST(ii)
                Dim cls2 As ZN_CLASS = Me.LIST(jj)
                Dim bolChange As Boolean = False
                'バブルソート
                If cls1.Nendo < cls2.Nendo Then
                    bolChange = True
                ElseIf cls1.Nendo = cls2.Nendo Then

                    If cls1.Nen < cls2.Nen Then
                        bolChange = True
                    ElseIf cls1.Nen = cls2.Nen Then
                        If cls1.Kumi > cls2.Kumi Then
                            bolChange = True
                        End If
                    End If
                End If
                'データを交換する
                If bolChange Then
                    Me.LIST(ii) = cls2
                    Me.LIST(jj) = cls1
                End If
            Next

        Next
    End Sub

End Class
