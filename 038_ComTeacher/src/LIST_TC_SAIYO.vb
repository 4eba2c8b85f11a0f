Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の採用テスト（M_SAIYO）。検索の -1 はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_SAIYO
        Public Property LIST As List(Of TC_SAIYO) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        ''' <summary>
        ''' Grade scope for both the read and the delete in updateM_SAIYO; per the class comment, -1
        ''' means every grade of the teacher.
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
            ' Replaces LIST, so row objects handed out earlier are detached. Read rows start with
            ' AddFlg and ModFlg cleared.
            LIST = TCDB.SelectList(Of TC_SAIYO)(_DB, "M_SAIYO", _TeacherId, _Nen, False, "Nen, Gaki, SubjectCd")
            For Each DAT As TC_SAIYO In LIST
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' The Finally block disconnects only when TCDB.Open returned True, so a failed read
            ' still closes a connection this method opened, and any other connection is left as it
            ' was.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <param name="prmGaki">学期</param>
        Public Function FindList(ByVal prmGaki As Integer) As List(Of TC_SAIYO)
            ' Passing -1 as the subject makes every subject match.
            Return FindList(prmGaki, -1)
        End Function

        ''' <param name="prmGaki">学期</param>
        ''' <param name="prmSubjectCd">教科コード</param>
        Public Function FindList(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_SAIYO)
            Dim ret As New List(Of TC_SAIYO)
            For Each DAT As TC_SAIYO In LIST
                ' Each -1 disables its filter. For example, (1, -1) gives all rows for term 1 of
                ' any subject, and (-1, -1) gives every row. The returned list is new, but its
                ' rows are the live objects in LIST.
                If (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 学期・教科の採用。ないときはリストにない新しい TC_SAIYO（TeacherId は空）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_SAIYO
            ' Teacher and grade are not checked, so when several teachers or grades are loaded,
            ' the earliest matching row in LIST wins.
            Dim lst As List(Of TC_SAIYO) = FindList(prmGaki, prmSubjectCd)
            If lst.Count = 0 Then
                ' The fallback is not added to LIST; callers can recognise it by its empty
                ' TeacherId.
                Return New TC_SAIYO
            End If
            Return lst(0)
        End Function

        ''' <summary>
        ''' 先生・学年・学期・教科の採用
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As TC_SAIYO
            For Each DAT As TC_SAIYO In LIST
                ' An empty teacher or -1 for grade, term or subject acts as a wildcard. The first
                ' match is returned, otherwise a new object that is not stored.
                If (DAT.TeacherId = prmTeacherId OrElse String.IsNullOrEmpty(prmTeacherId)) AndAlso _
                   (DAT.Nen = prmNen OrElse prmNen = -1) AndAlso _
                   (DAT.Gaki = prmGaki OrElse prmGaki = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    Return DAT
                End If
            Next
            Return New TC_SAIYO
        End Function

        ''' <summary>
        ''' 判断文に使うテストのコード（学期・教科の採用テスト）
        ''' </summary>
        Public Function GetSindanTestCd(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As String
            ' When no row matches, this is the TestCd of the unstored fallback object.
            Return FindData(prmGaki, prmSubjectCd).TestCd
        End Function

        ''' <summary>
        ''' 同じ先生・学年・学期・教科の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_SAIYO)
            ' IndexOf matches on teacher, grade, term and subject, so a replacement takes over the
            ' old row's slot and LIST order is kept.
            Dim i As Integer = IndexOf(prmDAT)
            If i < 0 Then
                LIST.Add(prmDAT)
            Else
                LIST(i) = prmDAT
            End If
        End Sub

        ''' <summary>
        ''' 補助簿の設定の取り込み。同じ行があれば、評価基準（入力区分・換算点・満点）と重み（一律）のうち
        ''' 指定されたものだけを写す。
        ''' </summary>
        Public Sub SetDataHojobo(ByVal prmDAT As TC_SAIYO, ByVal blnHyokakijun As Boolean, ByVal blnOmomi As Boolean)
            ' With no row of the same key, the whole incoming row is added regardless of the two
            ' flags.
            Dim i As Integer = IndexOf(prmDAT)
            If i < 0 Then
                LIST.Add(prmDAT)
                Return
            End If
            Dim DAT As TC_SAIYO = LIST(i)
            If blnHyokakijun Then
                DAT.NyuryokuKbn = prmDAT.NyuryokuKbn
                DAT.KanA = prmDAT.KanA
                DAT.KanB = prmDAT.KanB
                DAT.KanC = prmDAT.KanC
                DAT.Manten = prmDAT.Manten
                DAT.HojoboGengo = prmDAT.HojoboGengo
            End If
            If blnOmomi Then
                DAT.IchiritsuFlg = prmDAT.IchiritsuFlg
                DAT.Omomi = prmDAT.Omomi
            End If
            ' DelFlg is copied whenever the row exists, so an import can mark or unmark a row for
            ' deletion even with both flags False.
            DAT.DelFlg = prmDAT.DelFlg
        End Sub

        ''' <summary>
        ''' 教科の、チェックした学期（gakiFlg(学期-1)）の行に削除フラグを立てる。学期の範囲外の行（年間など）も立てる。
        ''' </summary>
        Public Sub SetDeleteFlag(ByVal gakiFlg As Boolean(), ByVal prmSubjectCd As Integer)
            For Each DAT As TC_SAIYO In FindList(-1, prmSubjectCd)
                ' Rows whose term is below 1 or beyond gakiFlg are flagged whatever is checked;
                ' the OrElse order keeps gakiFlg from being indexed out of range. For example,
                ' with {True, False, False}, term 1 is flagged, term 2 is kept, and terms 0 and 9
                ' are flagged.
                If DAT.Gaki < 1 OrElse DAT.Gaki > gakiFlg.Length OrElse gakiFlg(DAT.Gaki - 1) Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_SAIYO()
            ' The table rows for the loaded teacher and grade scope are deleted first and LIST is
            ' reinserted, so flagged rows leave the table simply by not being written back.
            TCDB.DeleteScope(_DB, "M_SAIYO", _TeacherId, _Nen, False)
            ' Walks backwards so that RemoveAt does not shift rows the loop has yet to visit.
            For index As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
            For Each DAT As TC_SAIYO In LIST
                TCDB.InsertRow(_DB, "M_SAIYO", DAT, TC_SAIYO.列)
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' The key is teacher, grade, term and subject; the first match wins, and -1 means none.
        ''' </summary>
        Private Function IndexOf(ByVal prmDAT As TC_SAIYO) As Integer
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso _
                   LIST(i).Gaki = prmDAT.Gaki AndAlso LIST(i).SubjectCd = prmDAT.SubjectCd Then
                    Return i
                End If
            Next
            Return -1
        End Function

    End Class

End Namespace
