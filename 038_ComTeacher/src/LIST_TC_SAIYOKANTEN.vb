Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 採用観点の評価基準（M_SAIYO_KANTEN）。先生の全学年（TC）か1学年（TCN）を持つ。検索の -1 はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_SAIYOKANTEN
        Public Property LIST As List(Of TC_SAIYOKANTEN) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        ''' <summary>
        ''' Grade scope shared by the read and by the delete in updateM_SAIYO_KANTEN; -1 loads every
        ''' grade of the teacher.
        ''' </summary>
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                Call SelectList()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList()
            ' Replaces LIST with freshly read rows, sorted by the given columns, with their change
            ' flags cleared.
            LIST = TCDB.SelectList(Of TC_SAIYOKANTEN)(_DB, "M_SAIYO_KANTEN", _TeacherId, _Nen, False, "Nen, Gaki, SubjectCd, TestKbn, KantenCd")
            For Each DAT As TC_SAIYOKANTEN In LIST
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' Disconnects in Finally only when TCDB.Open returned True, so an exception from the
            ' read still releases a connection opened here.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_SAIYOKANTEN)
            ' Test type and kanten -1 match everything, so this returns every type and kanten for
            ' the term and subject.
            Return FindList(prmGaki, prmSubjectCd, -1, -1)
        End Function

        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTestKbn As Integer) As List(Of TC_SAIYOKANTEN)
            ' Kanten -1 leaves the kanten unfiltered.
            Return FindList(prmGaki, prmSubjectCd, prmTestKbn, -1)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        ''' <param name="prmTestKbn">テスト区分</param>
        ''' <param name="prmKantenCd">観点コード</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTestKbn As Integer, ByVal prmKantenCd As Integer) As List(Of TC_SAIYOKANTEN)
            Dim ret As New List(Of TC_SAIYOKANTEN)
            For Each DAT As TC_SAIYOKANTEN In LIST
                ' Each -1 switches off its condition. For example, (-1, 3, 1, -1) returns the
                ' TestKbn 1 rows of subject 3 for every term and kanten. The rows returned are the
                ' live objects in LIST.
                If (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) AndAlso _
                   (DAT.TestKbn = prmTestKbn OrElse prmTestKbn = -1) AndAlso _
                   (DAT.KantenCd = prmKantenCd OrElse prmKantenCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 基準の行。ないときはリストにない新しい TC_SAIYOKANTEN（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTestKbn As Integer, ByVal prmKantenCd As Integer) As TC_SAIYOKANTEN
            ' Teacher and grade are ignored, so the first match in LIST order is returned.
            Dim lst As List(Of TC_SAIYOKANTEN) = FindList(prmGaki, prmSubjectCd, prmTestKbn, prmKantenCd)
            If lst.Count = 0 Then
                ' The fallback is not stored. AverageKijun, CopyTestToHojobo and SetDefault detect
                ' it by its empty TeacherId.
                Return New TC_SAIYOKANTEN
            End If
            Return lst(0)
        End Function

        ''' <summary>
        ''' 先生・学年も指定した基準の行
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, ByVal prmTestKbn As Integer, ByVal prmKantenCd As Integer) As TC_SAIYOKANTEN
            ' Narrows FindList's result by teacher and grade; an empty teacher or -1 grade matches
            ' any.
            For Each DAT As TC_SAIYOKANTEN In FindList(prmGaki, prmSubjectCd, prmTestKbn, prmKantenCd)
                If (DAT.TeacherId = prmTeacherId OrElse String.IsNullOrEmpty(prmTeacherId)) AndAlso _
                   (DAT.Nen = prmNen OrElse prmNen = -1) Then
                    Return DAT
                End If
            Next
            Return New TC_SAIYOKANTEN
        End Function

        ''' <summary>
        ''' 観点の基準の平均（A・B の基準を観点の数で割る）。どれもないときは Nothing。
        ''' </summary>
        Public Function AverageKijun(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTestKbn As Integer, ByVal prmKantenCd As List(Of Integer)) As TC_SAIYOKANTEN
            ' ret stays Nothing until the first kanten that has a row, and it copies that row's
            ' key and weights. Only RitsuA and RitsuB are averaged over all found kanten.
            Dim ret As TC_SAIYOKANTEN = Nothing
            Dim SumA As Integer = 0
            Dim SumB As Integer = 0
            Dim Cnt As Integer = 0
            For Each KantenCd As Integer In prmKantenCd
                Dim DAT As TC_SAIYOKANTEN = FindData(prmGaki, prmSubjectCd, prmTestKbn, KantenCd)
                ' Kanten without a row come back as the empty-teacher fallback; they are skipped
                ' and not counted, so the divisor is the number found, not prmKantenCd.Count.
                If String.IsNullOrEmpty(DAT.TeacherId) Then Continue For
                If ret Is Nothing Then
                    ret = New TC_SAIYOKANTEN
                    ret.TeacherId = DAT.TeacherId
                    ret.Nen = DAT.Nen
                    ret.Gaki = DAT.Gaki
                    ret.SubjectCd = DAT.SubjectCd
                    ret.TestKbn = DAT.TestKbn
                    ret.KantenCd = DAT.KantenCd
                    ret.TestOmomi = DAT.TestOmomi
                    ret.HojoOmomi = DAT.HojoOmomi
                End If
                SumA += DAT.RitsuA
                SumB += DAT.RitsuB
                Cnt += 1
            Next
            If ret IsNot Nothing Then
                ' Cnt is at least 1 whenever ret exists. For example, RitsuA values of 80 and 75
                ' give 155 / 2 = 77.5, which rounds down to 77.
                ret.RitsuA = CInt(ComShare.clsUtil.ToRoundDown(SumA / Cnt, 0))
                ret.RitsuB = CInt(ComShare.clsUtil.ToRoundDown(SumB / Cnt, 0))
            End If
            Return ret
        End Function

        ''' <summary>
        ''' テストの基準（TestKbn 1）を補助簿の基準（TestKbn 2）に写す。教科 -1 は全教科。
        ''' </summary>
        Public Sub CopyTestToHojobo(ByVal prmSubjectCd As Integer)
            ' Takes the TestKbn 1 rows of every term for the subject; rows flagged for deletion
            ' are not copied.
            For Each Test As TC_SAIYOKANTEN In FindList(-1, prmSubjectCd, 1, -1)
                If Test.DelFlg = 1 Then Continue For
                Dim Hojo As TC_SAIYOKANTEN = FindData(Test.Gaki, Test.SubjectCd, 2, Test.KantenCd)
                ' With no TestKbn 2 row for that term and kanten, the fallback object is given the
                ' test's key and weights and added to LIST. Otherwise the existing object is
                ' updated in place and keeps its own weights.
                If String.IsNullOrEmpty(Hojo.TeacherId) Then
                    Hojo.TeacherId = Test.TeacherId
                    Hojo.Nen = Test.Nen
                    Hojo.Gaki = Test.Gaki
                    Hojo.SubjectCd = Test.SubjectCd
                    Hojo.TestKbn = 2
                    Hojo.KantenCd = Test.KantenCd
                    Hojo.TestOmomi = Test.TestOmomi
                    Hojo.HojoOmomi = Test.HojoOmomi
                    LIST.Add(Hojo)
                End If
                ' Both paths copy the rates and clear DelFlg, which brings back a
                ' supplementary-book row that had been flagged for deletion.
                Hojo.RitsuA = Test.RitsuA
                Hojo.RitsuB = Test.RitsuB
                Hojo.DelFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' 教科の、チェックした学期と年間(9)に、ない基準を既定値で入れる。
        ''' テストは観点 11・12 を A80・B60、補助簿は 11・12・13 を A80・B40、重みはテスト 1・補助簿 0.5。
        ''' </summary>
        Public Sub SetDefault(ByVal prmSY As TaldeLix.SY, ByVal gakiFlg As Boolean(), ByVal prmSubjectCd As Integer)
            ' Checked terms become 1-based numbers, and 9 is appended every time. For example,
            ' {True, False, True} yields terms 1, 3 and 9.
            Dim lstGaki As New List(Of Integer)
            For i As Integer = 0 To gakiFlg.Length - 1
                If gakiFlg(i) Then lstGaki.Add(i + 1)
            Next
            lstGaki.Add(9)

            For TestKbn As Integer = 1 To 2
                For Each Gaki As Integer In lstGaki
                    Dim lstKanten As New List(Of Integer) From {ComShare.CS.clsCst.C_知技, ComShare.CS.clsCst.C_思判表}
                    ' The third kanten is filled only for TestKbn 2.
                    If TestKbn = 2 Then lstKanten.Add(ComShare.CS.clsCst.C_態度)
                    For Each KantenCd As Integer In lstKanten
                        Dim DAT As TC_SAIYOKANTEN = FindData(Gaki, prmSubjectCd, TestKbn, KantenCd)
                        ' Live rows are left untouched. Only missing rows, seen as the fallback,
                        ' or rows flagged for deletion are filled; a flagged row's existing object
                        ' is overwritten in place.
                        If Not String.IsNullOrEmpty(DAT.TeacherId) AndAlso DAT.DelFlg <> 1 Then Continue For
                        ' Teacher and grade come from the globals, not from _TeacherId and _Nen.
                        DAT.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                        DAT.Nen = ComShare.GL.clsGlobal.G_Nen
                        DAT.Gaki = Gaki
                        DAT.SubjectCd = prmSubjectCd
                        DAT.TestKbn = TestKbn
                        DAT.KantenCd = KantenCd
                        DAT.RitsuA = 80
                        DAT.RitsuB = If(TestKbn = 1, 60, 40)
                        DAT.TestOmomi = 1
                        DAT.HojoOmomi = 0.5D
                        DAT.DelFlg = 0
                        ' A new fallback object is appended here. An existing object is found by
                        ' IndexOf under its now-updated key and stored back into a slot.
                        Call SetData(DAT)
                    Next
                Next
            Next
        End Sub

        ''' <summary>
        ''' 同じキーの行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SAIYOKANTEN)
            ' IndexOf matches on six fields, so the replacement keeps the old row's position.
            Dim i As Integer = IndexOf(prmDAT)
            If i < 0 Then
                LIST.Add(prmDAT)
            Else
                LIST(i) = prmDAT
            End If
        End Sub

        ''' <summary>
        ''' 補助簿の設定の取り込み。同じ行があれば、評価基準（A・B）と重みのうち指定されたものだけを写す。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SAIYOKANTEN, ByVal blnHyokakijun As Boolean, ByVal blnOmomi As Boolean)
            ' With no row of the same key, the incoming row is added whole, whatever the flags
            ' say.
            Dim i As Integer = IndexOf(prmDAT)
            If i < 0 Then
                LIST.Add(prmDAT)
                Return
            End If
            Dim DAT As TC_SAIYOKANTEN = LIST(i)
            If blnHyokakijun Then
                DAT.RitsuA = prmDAT.RitsuA
                DAT.RitsuB = prmDAT.RitsuB
            End If
            If blnOmomi Then
                DAT.TestOmomi = prmDAT.TestOmomi
                DAT.HojoOmomi = prmDAT.HojoOmomi
            End If
            ' DelFlg is taken from prmDAT whenever the row exists, even if neither flag is set.
            DAT.DelFlg = prmDAT.DelFlg
        End Sub

        ''' <summary>
        ''' 教科の、チェックした学期（gakiFlg(学期-1)）と年間などの行に削除フラグを立てる。
        ''' </summary>
        Public Sub SetDeleteFlag(ByVal gakiFlg As Boolean(), ByVal prmSubjectCd As Integer)
            For Each DAT As TC_SAIYOKANTEN In FindList(-1, prmSubjectCd)
                ' Same term rule as the test table: rows outside 1..Length, such as year-round
                ' term 9, are flagged. Rows of every test type and kanten for the subject are
                ' included.
                If DAT.Gaki < 1 OrElse DAT.Gaki > gakiFlg.Length OrElse gakiFlg(DAT.Gaki - 1) Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SAIYO_KANTEN()
            ' Deleting the loaded scope first and reinserting what remains is how flagged rows
            ' leave the table.
            TCDB.DeleteScope(_DB, "M_SAIYO_KANTEN", _TeacherId, _Nen, False)
            ' Iterates from the end so RemoveAt does not skip the row that slides into the removed
            ' index.
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_SAIYOKANTEN In LIST
                TCDB.InsertRow(_DB, "M_SAIYO_KANTEN", DAT, TC_SAIYOKANTEN.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' The key is teacher, grade, term, subject, test type and kanten; the first match wins,
        ''' and -1 means not found.
        ''' </summary>
        Private Function IndexOf(ByVal prmDAT As TC_SAIYOKANTEN) As Integer
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_SAIYOKANTEN = LIST(i)
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.Gaki = prmDAT.Gaki AndAlso _
                   DAT.SubjectCd = prmDAT.SubjectCd AndAlso DAT.TestKbn = prmDAT.TestKbn AndAlso DAT.KantenCd = prmDAT.KantenCd Then
                    Return i
                End If
            Next
            Return -1
        End Function

    End Class

End Namespace
