''' <summary>
''' 観点Listクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_SY_KANTEN
    ''' <summary>リスト</summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of SY_KANTEN) = Nothing
    ''' <summary>DB</summary>
    ''' <remarks></remarks>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>検索structureクラス</summary>
    ''' <remarks></remarks>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' 検索structureクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>教科CD</summary>
        ''' <remarks></remarks>
        Dim SubjectCd As Integer
        ''' <summary>観点コード</summary>
        ''' <remarks></remarks>
        Dim KantenCd As Integer
    End Structure
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        ' The connection is kept in _DB because SelectData reads it there and Reload can replace
        ' it. The full S_KANTEN table for all subjects is loaded once, and every search below
        ' filters LIST in memory.
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 観点リストSELECT
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()
        Try
            LIST = New List(Of SY_KANTEN)

            Using dtData As DataTable = SelectData()
                For Each dr As DataRow In dtData.Rows
                    Dim item As New SY_KANTEN
                    ' The KantenCd column is stored as PKantenCd and the RyoikiCd column as
                    ' CKantenCd. The level filters below test these two properties and treat a
                    ' value of 0 as its own case.
                    item.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    item.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                    item.CKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString)
                    item.KantenNm = dr("KantenNm").ToString
                    item.KantenRkNm = dr("KantenRkNm").ToString
                    item.KantenSeiNm = dr("KantenSeiNm").ToString
                    LIST.Add(item)
                Next dr
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 観点リストゲッター
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Try
            Dim dtList As DataTable = Nothing
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      SubjectCd ")
            sb.AppendLine("     ,KantenCd ")
            sb.AppendLine("     ,RyoikiCd ")
            sb.AppendLine("     ,KantenNm ")
            sb.AppendLine("     ,KantenRkNm ")
            sb.AppendLine("     ,KantenSeiNm ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     S_KANTEN ")
            ' This order (subject, KantenCd, RyoikiCd) is kept by every scan and FindAll below.
            ' Results therefore come out in this order, and FindData returns the earliest match.
            sb.AppendLine(" ORDER BY ")
            sb.AppendLine("      SubjectCd ")
            sb.AppendLine("     ,KantenCd ")
            sb.AppendLine("     ,RyoikiCd ")
            dtList = _DB.Fill(sb.ToString())

            Return dtList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 観点検索
    ''' </summary>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <returns>List(Of SY_KANTEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmSubjectCd As Integer) As List(Of SY_KANTEN)
        Try
            ' KantenCd -1 disables that condition in Find, so only the subject filters. A subject
            ' of -1 would return the whole list.
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = -1

            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索データゲッター
    ''' </summary>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmKantenCd">観点コード</param>
    ''' <returns>SY_KANTEN</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As SY_KANTEN
        Try
            ' Both criteria go into the shared _FindStructure before FindAll, since Find reads
            ' them from there. Either one may be -1 to match any value.
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = prmKantenCd

            Dim lstData As List(Of SY_KANTEN) = LIST.FindAll(AddressOf Find)
            ' With no match, a new default SY_KANTEN is returned instead of Nothing, so callers
            ' need no null check.
            If lstData.Count = 0 Then
                Return New SY_KANTEN
            Else
                Return lstData(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索条件
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As SY_KANTEN) As Boolean
        Try
            ' A row fails only when an active criterion differs, and -1 in either field skips that
            ' test. Example: key (3, -1) keeps every row of subject 3.
            If (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _
                 _FindStructure.SubjectCd <> -1) OrElse _
               (x.KantenCd <> _FindStructure.KantenCd AndAlso _
                 _FindStructure.KantenCd <> -1) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 大観点の取り出し
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindPKanten(ByVal prmSubjectCd As Integer, ByVal PKantenCd As Integer, Optional ByVal CKantenCd As Integer = -1) As List(Of SY_KANTEN)
        ' Scans LIST directly instead of going through Find, so _FindStructure is left untouched.
        ' With CKantenCd omitted (-1), rows whose CKantenCd is 0 match; otherwise CKantenCd must
        ' equal the argument. Example: (s, 2) gives rows with PKantenCd 2 and CKantenCd 0, and (s,
        ' 2, 3) gives rows with PKantenCd 2 and CKantenCd 3.
        Dim lstKanten As New List(Of SY_KANTEN)
        For Each clsKanten As SY_KANTEN In LIST
            If clsKanten.SubjectCd = prmSubjectCd AndAlso _
                clsKanten.PKantenCd = PKantenCd AndAlso _
                    ((CKantenCd = -1 AndAlso clsKanten.CKantenCd = 0) OrElse clsKanten.CKantenCd = CKantenCd) Then
                lstKanten.Add(clsKanten)
            End If
        Next
        Return lstKanten
    End Function

    ''' <summary>
    ''' 大観点の取り出し
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindPKanten(ByVal prmSubjectCd As Integer) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)
        For Each clsKanten As SY_KANTEN In LIST
            ' Keeps only rows of the subject whose two codes are equal, for example PKantenCd 2
            ' with CKantenCd 2.
            If clsKanten.SubjectCd = prmSubjectCd AndAlso _
                clsKanten.PKantenCd = clsKanten.CKantenCd Then
                lstKanten.Add(clsKanten)
            End If
        Next
        Return lstKanten
    End Function

    ''' <summary>
    ''' リスト再取得
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <remarks></remarks>
    Public Sub Reload(ByVal prmDB As ComLib.DB.clsDB)
        ' SelectList assigns a new list to LIST. A caller still holding the old LIST keeps the old
        ' data and must read LIST again after reloading.
        _DB = prmDB
        SelectList()
    End Sub

    ''' <summary>
    ''' 観点・態度リスト取得
    ''' </summary>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="blnKanten"></param>
    ''' <param name="blnTaido"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKantenList(ByVal prmSubjectCd As Integer, ByVal blnKanten As Boolean, ByVal blnTaido As Boolean, Optional ByVal blnTaidoVisible As Boolean = True) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)

        ' Runs two passes: rows that are not 態度 first, then 態度 rows only when blnTaidoVisible, so
        ' 態度 entries always follow the others. Each pass skips 旧観点 rows. True keeps PKantenCd
        ' nonzero with CKantenCd 0; False keeps PKantenCd 0 with CKantenCd nonzero. Example: (P 1,
        ' C 0) passes only with True, (P 0, C 4) only with False. Rows with both codes nonzero or
        ' both 0 never pass.
        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            If clsKanten.Is旧観点 Then
                Continue For
            End If
            If Not clsKanten.Is態度 Then
                If blnKanten Then
                    If clsKanten.PKantenCd = 0 OrElse clsKanten.CKantenCd <> 0 Then
                        Continue For
                    End If
                Else
                    If clsKanten.PKantenCd <> 0 OrElse clsKanten.CKantenCd = 0 Then
                        Continue For
                    End If
                End If
                lstKanten.Add(clsKanten)
            End If
        Next clsKanten

        ' The second pass applies the same level rule with blnTaido as its flag, so 態度 rows can be
        ' taken at a different level from the others.
        If blnTaidoVisible Then
            For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
                If clsKanten.Is旧観点 Then
                    Continue For
                End If
                If clsKanten.Is態度 Then
                    If blnTaido Then
                        If clsKanten.PKantenCd = 0 OrElse clsKanten.CKantenCd <> 0 Then
                            Continue For
                        End If
                    Else
                        If clsKanten.PKantenCd <> 0 OrElse clsKanten.CKantenCd = 0 Then
                            Continue For
                        End If
                    End If
                    lstKanten.Add(clsKanten)
                End If
            Next clsKanten
        End If

        Return lstKanten
    End Function

    ''' <summary>
    ''' 定期テスト観点のみ取得
    ''' </summary>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindTestKanten(ByVal prmSubjectCd As Integer) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)

        ' Only rows with both codes nonzero are kept. Unlike GetKantenList, this method does not
        ' exclude 旧観点 rows.
        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            If clsKanten.PKantenCd = 0 OrElse clsKanten.CKantenCd = 0 Then
                Continue For
            End If
            If clsKanten.PKantenCd = ComShare.CS.clsCst.C_態度 Then
                'テストは問題集と被る部分があるため、問題集のデータは除外する
                Continue For
            End If
            lstKanten.Add(clsKanten)
        Next clsKanten

        Return lstKanten
    End Function

    ''' <summary>
    ''' 旧観点情報を取り出す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindOldKanten(ByVal prmSubjectCd As Integer) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)
        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            If clsKanten.Is旧観点 Then
                lstKanten.Add(clsKanten)
            End If
        Next
        Return lstKanten
    End Function
    ''' <summary>
    ''' 態度のCKantenCdだけを抜き出し
    ''' </summary>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindTaidoRyoikiCd(ByVal prmSubjectCd As Integer) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)
        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            ' Keeps 態度 rows whose PKantenCd is 0, that is, rows set only through CKantenCd (the
            ' RyoikiCd column).
            If clsKanten.Is態度 AndAlso clsKanten.PKantenCd = 0 Then
                lstKanten.Add(clsKanten)
            End If
        Next
        Return lstKanten
    End Function
    ''' <summary>
    ''' Builds one two-level list for a subject and skips 旧観点 rows throughout. The first pass adds
    ''' rows with PKantenCd nonzero and CKantenCd 0. When blnKanten is True, a second pass appends
    ''' rows with PKantenCd 0 and CKantenCd nonzero that are not 態度. Example: (P 2, C 0) is always
    ''' included, and (P 0, C 5) only with blnKanten True.
    ''' </summary>
    Public Function GetKantenRyoiki(ByVal prmSubjectCd As Integer, ByVal blnKanten As Boolean) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)

        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            If clsKanten.Is旧観点 Then
                Continue For
            End If
            ' Together with the next test, this leaves only rows with PKantenCd nonzero and
            ' CKantenCd 0.
            If clsKanten.PKantenCd <> 0 AndAlso clsKanten.CKantenCd <> 0 Then
                Continue For
            End If
            If clsKanten.PKantenCd = 0 Then
                Continue For
            End If
            lstKanten.Add(clsKanten)
        Next clsKanten

        If blnKanten Then
            For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
                If clsKanten.Is旧観点 Then
                    Continue For
                End If

                If clsKanten.PKantenCd <> 0 AndAlso clsKanten.CKantenCd <> 0 Then
                    Continue For
                End If
                If clsKanten.CKantenCd = 0 Then
                    Continue For
                End If
                If clsKanten.Is態度 Then
                    Continue For
                End If

                lstKanten.Add(clsKanten)
            Next clsKanten
        End If

        Return lstKanten
    End Function

    ''' <summary>
    ''' The first pass is the same as in GetKantenRyoiki. The second pass does not exclude 態度 rows.
    ''' Instead, it skips a row when the list already holds an Is親観点 entry whose PKantenCd equals
    ''' that row's CKantenCd.
    ''' </summary>
    Public Function GetKantenRyoikiEx(ByVal prmSubjectCd As Integer, ByVal blnKanten As Boolean) As List(Of SY_KANTEN)
        Dim lstKanten As New List(Of SY_KANTEN)

        For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
            If clsKanten.Is旧観点 Then
                Continue For
            End If
            If clsKanten.PKantenCd <> 0 AndAlso clsKanten.CKantenCd <> 0 Then
                Continue For
            End If
            If clsKanten.PKantenCd = 0 Then
                Continue For
            End If
            lstKanten.Add(clsKanten)
        Next clsKanten

        '観点の場合、親観点があって子観点が無い時は領域内にいれる
        If blnKanten Then
            For Each clsKanten As SY_KANTEN In FindList(prmSubjectCd)
                If clsKanten.Is旧観点 Then
                    Continue For
                End If

                If clsKanten.PKantenCd <> 0 AndAlso clsKanten.CKantenCd <> 0 Then
                    Continue For
                End If
                If clsKanten.CKantenCd = 0 Then
                    Continue For
                End If

                Dim blnExists As Boolean = False

                ' Linear search over everything collected so far, including rows added earlier in
                ' this pass. Example: if (P 2, C 0) was added and is Is親観点, the row (P 0, C 2) is
                ' skipped. The row (P 0, C 4) is added when no such entry has PKantenCd 4.
                For Each clsKantenParent As SY_KANTEN In lstKanten
                    If clsKantenParent.Is親観点 AndAlso clsKantenParent.PKantenCd = clsKanten.CKantenCd Then
                        blnExists = True
                        Exit For
                    End If
                Next clsKantenParent
                If blnExists Then
                    Continue For
                End If


                lstKanten.Add(clsKanten)
            Next clsKanten
        End If

        Return lstKanten
    End Function

    ''' <summary>
    ''' 大観点情報を取り出す
    ''' </summary>
    ''' <param name="prmSubjectCd">教科CD</param>
    ''' <param name="intCKantenCd">中観点CD</param>
    ''' <returns>大観点CD</returns>
    ''' <remarks></remarks>
    Public Function GetPKanten(ByVal prmSubjectCd As Integer, ByVal intCKantenCd As Integer) As Integer
        ' The three listed CKantenCd constants return C_態度 before any lookup, so the scan below is
        ' never consulted for them.
        If intCKantenCd = ComShare.CS.clsCst.C_粘り強さ OrElse intCKantenCd = ComShare.CS.clsCst.C_自己調整 OrElse intCKantenCd = ComShare.CS.clsCst.C_その他 Then
            Return ComShare.CS.clsCst.C_態度
        End If
        ' Returns the PKantenCd of the first test row, in query order, whose CKantenCd matches. A
        ' value of 0 never matches here, because FindTestKanten drops rows with CKantenCd 0, and a
        ' code with no match yields -1.
        For Each clsKanten As SY_KANTEN In FindTestKanten(prmSubjectCd)
            If clsKanten.CKantenCd = intCKantenCd Then
                Return clsKanten.PKantenCd
            End If
        Next clsKanten

        Return -1
    End Function
End Class
