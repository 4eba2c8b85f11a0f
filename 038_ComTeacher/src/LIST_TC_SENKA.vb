Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が受け持つ教科（M_SENKA_TANTO）。学年が 0 以下なら全学年を読む。検索の -1 はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_SENKA
        Public Property LIST As List(Of TC_SENKA) = Nothing
        ''' <summary>
        ''' _DB, _TeacherId and _Nen keep the load scope, so updateM_SENKA_TANTO deletes and
        ''' rewrites the same teacher and grade range that was read.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                LIST = TCDB.SelectList(Of TC_SENKA)(_DB, "M_SENKA_TANTO", _TeacherId, _Nen, False, "Nen, SubjectCd")
                ' Rows fresh from the table start with AddFlg and ModFlg at 0. updateM_SENKA_TANTO
                ' sets both back to 0 after writing, which is the same state a fresh load gives.
                For Each DAT As TC_SENKA In LIST
                    DAT.AddFlg = 0
                    DAT.ModFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <param name="prmNen">学年</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        Public Function FindList(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_SENKA)
            Dim ret As New List(Of TC_SENKA)
            For Each DAT As TC_SENKA In LIST
                ' A -1 argument turns that condition off. FindList(3, -1) gives every grade-3 row,
                ' and FindList(-1, -1) gives every row loaded.
                If (DAT.Nen = prmNen OrElse prmNen = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 学年・教科の担当。ないときはリストにない新しい TC_SENKA（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As TC_SENKA
            Dim lst As List(Of TC_SENKA) = FindList(prmNen, prmSubjectCd)
            ' Returns the first match in LIST order. With no match, the new object is not in LIST,
            ' and its empty TeacherId shows that nothing was found.
            If lst.Count = 0 Then
                Return New TC_SENKA
            End If
            Return lst(0)
        End Function

        ''' <summary>
        ''' 学年で受け持つ教科コード（重複なし）
        ''' </summary>
        Public Function TantoSubject(ByVal prmNen As Integer) As IEnumerable(Of Integer)
            ' Rows flagged DelFlg 1 are ignored and duplicates collapse. For example, subject
            ' codes 2, 2 and 5 for the grade give 2 and 5.
            Return (From DAT As TC_SENKA In FindList(prmNen, -1) Where DAT.DelFlg <> 1 Select DAT.SubjectCd).Distinct().ToList()
        End Function

        ''' <summary>
        ''' 専科の先生はその教科を受け持つ（今の学年）ときだけ True。専科でない先生は常に True。
        ''' </summary>
        Public Function CheckSubject(ByVal prmTC_INFO As TC_INFO, ByVal prmSubjectCd As Integer) As Boolean
            ' TeacherKbn and the code from ToID are compared as strings. Any teacher whose class
            ' differs from 専科 passes every subject.
            If prmTC_INFO.TeacherKbn.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.専科) Then
                Return True
            End If
            ' Looks up the grade held in clsGlobal.G_Nen, not the _Nen this list was loaded with.
            ' A found row has a non-empty TeacherId; the fallback has an empty one.
            Return Not String.IsNullOrEmpty(FindData(ComShare.GL.clsGlobal.G_Nen, prmSubjectCd).TeacherId)
        End Function

        ''' <summary>
        ''' 受け持つ教科が外国語だけか（受け持ちがないときは False）
        ''' </summary>
        Public Function CheckGaikokugoOnlyEx(ByVal prmTC_INFO As TC_INFO, ByVal prmL_TC_CLASS As LIST_TC_CLASS) As Boolean
            ' Every loaded row, for every grade, must carry the 外国語 code. One other subject
            ' returns False at once.
            Dim lst As List(Of TC_SENKA) = FindList(-1, -1)
            If lst.Count = 0 Then
                Return False
            End If
            For Each DAT As TC_SENKA In lst
                If DAT.SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語) Then
                    Return False
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' 外国語だけを受け持つ先生か。専科は受け持ちの教科で、ほかの先生は担任クラスの教科で見る。
        ''' </summary>
        Public Function CheckGaikokugoOnly(ByVal prmTC_INFO As TC_INFO, ByVal prmL_TC_CLASS As LIST_TC_CLASS) As Boolean
            ' 専科 teachers are judged by their own subject rows, and all others by the subjects in
            ' prmL_TC_CLASS. Nothing or an empty class list gives False.
            If prmTC_INFO.TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.専科) Then
                Return CheckGaikokugoOnlyEx(prmTC_INFO, prmL_TC_CLASS)
            End If
            If prmL_TC_CLASS Is Nothing OrElse prmL_TC_CLASS.LIST.Count = 0 Then
                Return False
            End If
            For Each DAT As TC_CLASS In prmL_TC_CLASS.LIST
                If DAT.SubjectCd.ToString <> ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語) Then
                    Return False
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' 同じ先生・学年・教科の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SENKA)
            ' Keyed on TeacherId, Nen and SubjectCd. The first match is replaced by the passed
            ' object itself, so later edits to prmDAT show in LIST.
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso LIST(i).SubjectCd = prmDAT.SubjectCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SENKA_TANTO()
            ' The stored scope is deleted first and then rebuilt from LIST, so rows absent from
            ' LIST disappear from the table. Removal runs backwards so that RemoveAt does not
            ' shift indices not yet visited.
            TCDB.DeleteScope(_DB, "M_SENKA_TANTO", _TeacherId, _Nen, False)
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_SENKA In LIST
                TCDB.InsertRow(_DB, "M_SENKA_TANTO", DAT, TC_SENKA.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

    End Class

End Namespace
