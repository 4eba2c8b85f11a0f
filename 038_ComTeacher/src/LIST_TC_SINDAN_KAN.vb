Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の観点別の診断文（M_SINDAN_KAN）。
    ''' </summary>
    Public Class LIST_TC_SINDAN_KAN
        Public Property LIST As List(Of TC_SINDAN_KAN) = Nothing
        ''' <summary>
        ''' The stored teacher and grade are the scope for updateM_SINDAN_KAN and are copied into
        ''' rows created by SetDefault.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Every test, subject, viewpoint and evaluation row of this teacher and grade is
                ' loaded at once, and all later lookups scan this list.
                LIST = TCDB.SelectList(Of TC_SINDAN_KAN)(_DB, "M_SINDAN_KAN", _TeacherId, _Nen, False, "TestCd, SubjectCd, KantenCd, Hyoka")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' テスト・教科・観点・評価の診断文。ないときはリストにない新しい TC_SINDAN_KAN（KantenCd は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmTestCd As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal prmHyoka As String) As TC_SINDAN_KAN
            ' All four keys must match exactly, including Hyoka compared as a string. SetDefault
            ' relies on the fallback's KantenCd of -1 to tell that no row exists.
            For Each DAT As TC_SINDAN_KAN In LIST
                If DAT.TestCd = prmTestCd AndAlso DAT.SubjectCd = prmSubjectCd AndAlso DAT.KantenCd = prmKantenCd AndAlso DAT.Hyoka = prmHyoka Then
                    Return DAT
                End If
            Next
            Return New TC_SINDAN_KAN
        End Function

        ''' <summary>
        ''' 学期・教科の判断文のテスト（なければ年間のテスト）の、観点・評価の診断文
        ''' </summary>
        Public Function GetSindan(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal prmHyoka As String) As TC_SINDAN_KAN
            ' The test code comes from the adopted-test list of prmTCN. When the term has none,
            ' term 9 is tried, so a term without its own test shares the year's text.
            Dim TestCd As String = prmTCN.L_TC_SAIYO.GetSindanTestCd(prmGaki, prmSubjectCd)
            If String.IsNullOrEmpty(TestCd) Then
                TestCd = prmTCN.L_TC_SAIYO.GetSindanTestCd(9, prmSubjectCd)
            End If
            ' Codes of 1000 or more are passed through clsUtil.GetPKanten before the lookup. A
            ' code such as 3 is used unchanged.
            Dim KantenCd As Integer = If(prmKantenCd >= 1000, ComShare.clsUtil.GetPKanten(prmKantenCd), prmKantenCd)
            Return FindData(TestCd, prmSubjectCd, KantenCd, prmHyoka)
        End Function

        ''' <summary>
        ''' 年間の判断文のテストの既定の診断文を入れる
        ''' </summary>
        Public Sub SetDefault(ByVal prmTCN As TCN, ByVal prmL_FX_TEST As ComTangen.LIST_FX_TEST, ByVal prmL_FX_ID As ComTangen.LIST_FX_SINDAN_KAN_ID, _
                              ByVal prmL_FX_COMENT As ComTangen.LIST_FX_SINDAN_KAN_COMENT, ByVal prmSubjectCd As Integer)
            ' Term 9 selects the year's test code in GetSindanTestCd, the same fallback that
            ' GetSindan uses.
            Call SetDefault(prmTCN, prmL_FX_TEST, prmL_FX_ID, prmL_FX_COMENT, 9, prmSubjectCd)
        End Sub

        ''' <summary>
        ''' 学期・教科の判断文のテストの既定の診断文（固定DB）のうち、まだない診断文を入れる
        ''' </summary>
        Public Sub SetDefault(ByVal prmTCN As TCN, ByVal prmL_FX_TEST As ComTangen.LIST_FX_TEST, ByVal prmL_FX_ID As ComTangen.LIST_FX_SINDAN_KAN_ID, _
                              ByVal prmL_FX_COMENT As ComTangen.LIST_FX_SINDAN_KAN_COMENT, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)
            ' Fixed default entries are read for the school year in clsGlobal.G_Nendo. With no
            ' test code for the term, the method returns without adding anything.
            Dim Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
            Dim TestCd As String = prmTCN.L_TC_SAIYO.GetSindanTestCd(prmGaki, prmSubjectCd)
            If String.IsNullOrEmpty(TestCd) Then Return
            For Each FX As ComTangen.FX_SINDAN_KAN_ID In prmL_FX_ID.FindList(Nendo, TestCd)
                ' Existing rows are never overwritten. A found row has a KantenCd other than -1,
                ' so only missing viewpoint and evaluation pairs receive default text.
                If FindData(TestCd, prmSubjectCd, FX.KantenCd, FX.Hyoka).KantenCd <> -1 Then Continue For
                Dim DAT As New TC_SINDAN_KAN
                DAT.TeacherId = _TeacherId
                DAT.Nen = _Nen
                DAT.TestCd = TestCd
                DAT.SubjectCd = prmSubjectCd
                DAT.KantenCd = FX.KantenCd
                DAT.Hyoka = FX.Hyoka
                ' The default text is fetched by the entry's SindanId from prmL_FX_COMENT for the
                ' same year. The new row lives only in LIST until updateM_SINDAN_KAN writes it.
                DAT.Sindanbun = prmL_FX_COMENT.FindData(Nendo, FX.SindanId).Sindanbun
                LIST.Add(DAT)
            Next
        End Sub

        ''' <summary>
        ''' 同じ先生・学年・テスト・教科・観点・評価の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SINDAN_KAN)
            ' The key is all six of TeacherId, Nen, TestCd, SubjectCd, KantenCd and Hyoka. A match
            ' is replaced by the passed object; otherwise the object is appended.
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_SINDAN_KAN = LIST(i)
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.TestCd = prmDAT.TestCd AndAlso _
                   DAT.SubjectCd = prmDAT.SubjectCd AndAlso DAT.KantenCd = prmDAT.KantenCd AndAlso DAT.Hyoka = prmDAT.Hyoka Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_SINDAN_KAN()
            ' Clears the loaded scope and inserts every row of LIST, including defaults added by
            ' SetDefault.
            TCDB.DeleteScope(_DB, "M_SINDAN_KAN", _TeacherId, _Nen, False)
            For Each DAT As TC_SINDAN_KAN In LIST
                TCDB.InsertRow(_DB, "M_SINDAN_KAN", DAT, TC_SINDAN_KAN.列)
            Next
        End Sub

    End Class

End Namespace
