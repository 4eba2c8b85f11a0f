' Keeps the master list L_JD_MSUBJECT_MASTER in step with the subject list L_JD_MSUBJECT. Each
' parent entry and each SubKamoku entry gets its SubjectSeqNo from a matching master record, or
' else from a fresh number above the year's current maximum. ResetSubjectSeqNo renumbers the live
' list, sets DelFlg on master records and returns an old-to-new key map, which it also applies to
' L_JD_JISUU, L_JD_JIKANWARI and L_JD_SYUUAN. CopyMSubject replaces the live list and rebuilds
' L_JD_JISUU, while LoadMSubject appends subjects and writes NewSubjectSeqNo on matching L_JISUU
' records. New master records are numbered in list order, so the order of the subjects decides
' which numbers they receive.
Option Strict Off
Option Explicit On

Imports ComShare.CS

Partial Public Class CL
    ''' <summary>
    ''' Returns the map built below. With prmNen of -1, every year passes the Nen filters, but the
    ''' master lookups and GetMaxSeqNo still receive -1 as given.
    ''' </summary>
    Public Function ResetSubjectSeqNo(ByVal prmORG As LIST_JD_MSUBJECT, ByVal prmNen As Integer) As Dictionary(Of Integer, Integer)
        ' All master records start at DelFlg 0. The next loop sets DelFlg to 1 on those found
        ' through unsaved prmORG entries, and the main loop sets it back to 0 on any record a live
        ' subject matches. So only records left unmatched end with DelFlg 1.
        For Each pX As JD_MSUBJECT_MASTER In L_JD_MSUBJECT_MASTER
            pX.DelFlg = 0
        Next
        For Each x As JD_MSUBJECT In prmORG.LIST
            If x.Nen <> prmNen AndAlso prmNen <> -1 Then Continue For
            ' Saved entries mark nothing, so their master records stay at DelFlg 0 unless marked
            ' through another entry.
            If x.SaveFlag = True Then Continue For
            ' An entry without SubKamoku marks its own record. An entry with children marks only
            ' its children's records, found by SubjectSeqNo, and leaves its own record untouched
            ' in this step.
            If x.GetSubKamokuCount = 0 Then
                '親科目
                Dim pCur As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, x.SubjectSeqNo)
                If pCur IsNot Nothing Then
                    pCur.DelFlg = 1
                End If
            Else
                '子科目
                For Each x2 As JD_MSUBJECT In x.SubKamoku
                    Dim pCur As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, x2.SubjectSeqNo)
                    If pCur IsNot Nothing Then
                        pCur.DelFlg = 1
                    End If
                Next
            End If
        Next

        ' Fresh numbers start one above the year's highest master number: a maximum of 12 gives
        ' 13, 14 and so on. Parent and child records share this counter in the order they are
        ' created.
        Dim nSeqNo As Integer = L_JD_MSUBJECT_MASTER.GetMaxSeqNo(prmNen) + 1

        Dim pChanged As New Dictionary(Of Integer, Integer)
        For Each x As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            If x.Nen <> prmNen AndAlso prmNen <> -1 Then Continue For
            Dim pFind As JD_MSUBJECT_MASTER
            ' Entries with KeiHyojiFlg 1 are matched against 系見出し科目 records and all others against
            ' 親科目 records, both by year, code and name.
            If x.KeiHyojiFlg = 1 Then
                pFind = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.系見出し科目, x.SubjectCd, x.SubjectNm)
            Else
                '高校の場合はコード番号で見ておかないとダメ？
                'この時点では違うようだが、順番がまずいかも？
                pFind = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.親科目, x.SubjectCd, x.SubjectNm)
            End If
            ' When the global teacher kind is 担任 and SubjectCd is not 99, this lookup replaces the
            ' one above. It matches by SenkaNen and Kumi instead of name, so a miss here yields
            ' Nothing even if the first lookup hit.
            If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.clsCst.先生区分.担任.ToID() AndAlso x.SubjectCd <> 99 Then
                pFind = L_JD_MSUBJECT_MASTER.FindDataSenka(x.SenkaNen, JD_MSUBJECT_MASTER.科目区分.親科目, x.SubjectCd, x.Kumi)
            End If
            If pFind IsNot Nothing Then
                ' OldSubjectSeqNo is overwritten only when the number actually changes. Otherwise
                ' it keeps whatever value it already held.
                If x.SubjectSeqNo <> pFind.SubjectSeqNo Then
                    x.OldSubjectSeqNo = x.SubjectSeqNo
                    x.SubjectSeqNo = pFind.SubjectSeqNo
                End If
                ' A parent still in the list is in use, with or without children.
                pFind.DelFlg = 0
            Else
                ' No match, so the entry takes the next number and a new record flagged ModFlg 1
                ' is appended. A later entry with the same year, code and name can then match that
                ' record instead of creating another.
                x.OldSubjectSeqNo = x.SubjectSeqNo
                x.SubjectSeqNo = nSeqNo
                pFind = New JD_MSUBJECT_MASTER
                pFind.Nen = x.Nen
                pFind.SubjectCd = x.SubjectCd
                pFind.SubjectNm = x.SubjectNm
                pFind.ChildFlg = JD_MSUBJECT_MASTER.科目区分.親科目
                pFind.SubjectSeqNo = nSeqNo
                pFind.Kumi = x.Kumi
                pFind.ModFlg = 1
                ' ChildFlg follows the same KeiHyojiFlg choice as the lookup above, so this record
                ' can be found again by that lookup.
                If x.KeiHyojiFlg = 1 Then
                    pFind.ChildFlg = JD_MSUBJECT_MASTER.科目区分.系見出し科目
                End If
                L_JD_MSUBJECT_MASTER.Add(pFind)
                nSeqNo += 1
            End If

            ' Only entries without SubKamoku map their own key here. A parent with children is
            ' mapped only through its children below.
            If x.GetSubKamokuCount = 0 Then
                ' When prmORG holds a counterpart, the key built from the counterpart's code,
                ' number and BaseFlg is mapped to the key built from the current values. The first
                ' mapping of a key wins here, unlike the child branch.
                Dim pORG As JD_MSUBJECT = prmORG.Pickup(x)
                ' Without a counterpart, the raw old and new numbers are mapped instead of built
                ' keys. This happens only when the old number is positive, differs from the new
                ' one and is not yet a key.
                If pORG IsNot Nothing Then
                    Dim nCurKey As Integer = ComShare.clsUtil.科目連番変換(pORG.SubjectCd, pORG.SubjectSeqNo, pORG.BaseFlg)
                    If pChanged.ContainsKey(nCurKey) = False Then
                        Dim nNewKey As Integer = ComShare.clsUtil.科目連番変換(x.SubjectCd, x.SubjectSeqNo, x.BaseFlg)
                        pChanged.Add(nCurKey, nNewKey)
                    End If
                Else
                    '変更対象
                    If x.OldSubjectSeqNo > 0 AndAlso x.OldSubjectSeqNo <> x.SubjectSeqNo AndAlso pChanged.ContainsKey(x.OldSubjectSeqNo) = False Then
                        ' The first mapping of an old number is kept.
                        pChanged.Add(x.OldSubjectSeqNo, x.SubjectSeqNo)
                    End If
                End If
            End If

            ' Children are always looked up as 子科目 by year, code and name, whatever the teacher
            ' kind. New child records take the parent's Kumi.
            For Each x2 As JD_MSUBJECT In x.SubKamoku
                pFind = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.子科目, x2.SubjectCd, x2.SubjectNm)
                If pFind IsNot Nothing Then
                    If x2.SubjectSeqNo <> pFind.SubjectSeqNo Then
                        x2.OldSubjectSeqNo = x2.SubjectSeqNo
                        x2.SubjectSeqNo = pFind.SubjectSeqNo
                    End If
                    pFind.DelFlg = 0
                Else
                    x2.OldSubjectSeqNo = x2.SubjectSeqNo
                    x2.SubjectSeqNo = nSeqNo
                    pFind = New JD_MSUBJECT_MASTER
                    pFind.Nen = x2.Nen
                    pFind.SubjectCd = x2.SubjectCd
                    pFind.SubjectNm = x2.SubjectNm
                    pFind.ChildFlg = JD_MSUBJECT_MASTER.科目区分.子科目
                    pFind.SubjectSeqNo = nSeqNo
                    pFind.Kumi = x.Kumi
                    pFind.ModFlg = 1
                    L_JD_MSUBJECT_MASTER.Add(pFind)
                    nSeqNo += 1
                End If
                ' Runs after the parent may have been renumbered above, so ParentSeqNo carries the
                ' parent's number from this pass.
                x2.ParentSeqNo = x.SubjectSeqNo
                Dim pORG As JD_MSUBJECT = prmORG.Pickup(x2)
                If pORG IsNot Nothing Then
                    Dim nCurKey As Integer = ComShare.clsUtil.科目連番変換(pORG.SubjectCd, pORG.SubjectSeqNo, pORG.BaseFlg)
                    Dim nNewKey As Integer = ComShare.clsUtil.科目連番変換(x2.SubjectCd, x2.SubjectSeqNo, x2.BaseFlg)
                    If pChanged.ContainsKey(nCurKey) = False Then
                        pChanged.Add(nCurKey, nNewKey)
                    Else
                        ' A repeated key is overwritten here, so the last child sharing that key
                        ' decides the mapping.
                        pChanged(nCurKey) = nNewKey
                    End If
                Else
                    '変更対象
                    If x2.OldSubjectSeqNo > 0 AndAlso x2.OldSubjectSeqNo <> x2.SubjectSeqNo AndAlso pChanged.ContainsKey(x2.OldSubjectSeqNo) = False Then
                        pChanged.Add(x2.OldSubjectSeqNo, x2.SubjectSeqNo)
                    End If
                End If
            Next
        Next
        ' The same map is applied to the hour counts and the timetable for prmNen. L_JD_SYUUAN may
        ' be Nothing, and its call takes no year.
        L_JD_JISUU.ExchangeSubjectSeqNo(prmNen, pChanged)
        L_JD_JIKANWARI.ExchangeSubjectSeqNo(prmNen, pChanged)
        If L_JD_SYUUAN IsNot Nothing Then
            L_JD_SYUUAN.ExchangeSubjectSeqNo(pChanged)
        End If
        Return pChanged
    End Function
    ''' <summary>
    ''' For each prmNen entry and each of its children, finds the W_JD_JISUU record by the key built
    ''' from code, number and BaseFlg, and stores it on the entry, or Nothing when none is found.
    ''' Entries of other years are left out of the list handed to the other overload.
    ''' </summary>
    Public Sub CopyMSubject(ByVal W_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal W_JD_JISUU As LIST_JD_JISUU, ByVal prmNen As Integer)
        Dim WWC As New LIST_JD_MSUBJECT
        For Each WW As JD_MSUBJECT In W_JD_MSUBJECT.LIST
            If WW.Nen <> prmNen Then Continue For
            Dim nSEQ As Integer = ComShare.clsUtil.科目連番変換(WW.SubjectCd, WW.SubjectSeqNo, WW.BaseFlg)
            WW.JD_JISUU = W_JD_JISUU.FindData(prmNen, nSEQ)
            For Each WW2 As JD_MSUBJECT In WW.SubKamoku
                nSEQ = ComShare.clsUtil.科目連番変換(WW2.SubjectCd, WW2.SubjectSeqNo, WW2.BaseFlg)
                WW2.JD_JISUU = W_JD_JISUU.FindData(prmNen, nSEQ)
            Next
            WWC.LIST.Add(WW)
        Next
        ' The live list is emptied before the overload copies WWC into it.
        L_JD_MSUBJECT.LIST.Clear()
        CopyMSubject(WWC, prmNen)
    End Sub

    ''' <summary>
    ''' Parents and children here are looked up only as 親科目 or 子科目, with no KeiHyojiFlg or
    ''' teacher-kind branch. Unlike ResetSubjectSeqNo, ModFlg is not set on new records.
    ''' </summary>
    Public Sub CopyMSubject(ByVal W_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal prmNen As Integer)
        '通常の成績取込ではW_JD_MSUBJECTは既定の取込元に設定されている。その他から取り込む場合は旧データ取込時のLIST_JD_MSUBJECTとなる
        L_JD_MSUBJECT.Copy(W_JD_MSUBJECT)
        Dim nSeqNo As Integer = L_JD_MSUBJECT_MASTER.GetMaxSeqNo(prmNen) + 1
        Dim bCahnged As Boolean = False
        ' When the master is empty on entry, unmatched subjects keep their own SubjectSeqNo and
        ' the new record copies it. Otherwise they take fresh numbers. nSeqNo advances in both
        ' cases.
        If L_JD_MSUBJECT_MASTER.Count = 0 Then
            bCahnged = True
        End If
        '科目マスター
        For Each x As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            Dim findMaster As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.親科目, x.SubjectCd, x.SubjectNm)
            If findMaster IsNot Nothing Then
                x.SubjectSeqNo = findMaster.SubjectSeqNo
            Else
                If bCahnged = False Then
                    x.SubjectSeqNo = nSeqNo
                End If
                findMaster = New JD_MSUBJECT_MASTER
                findMaster.Nen = x.Nen
                findMaster.SubjectCd = x.SubjectCd
                findMaster.SubjectNm = x.SubjectNm
                findMaster.ChildFlg = JD_MSUBJECT_MASTER.科目区分.親科目
                findMaster.SubjectSeqNo = x.SubjectSeqNo
                findMaster.Kumi = x.Kumi
                L_JD_MSUBJECT_MASTER.Add(findMaster)
                nSeqNo += 1
            End If
            For Each y As JD_MSUBJECT In x.SubKamoku
                Dim findMaster2 As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.子科目, y.SubjectCd, y.SubjectNm)
                ' Set before the child's own number is settled, from the parent's number already
                ' fixed above.
                y.ParentSeqNo = x.SubjectSeqNo
                If findMaster2 IsNot Nothing Then
                    y.SubjectSeqNo = findMaster2.SubjectSeqNo
                Else
                    If bCahnged = False Then
                        y.SubjectSeqNo = nSeqNo
                    End If
                    findMaster2 = New JD_MSUBJECT_MASTER
                    findMaster2.Nen = y.Nen
                    findMaster2.SubjectCd = y.SubjectCd
                    findMaster2.SubjectNm = y.SubjectNm
                    findMaster2.ChildFlg = JD_MSUBJECT_MASTER.科目区分.子科目
                    findMaster2.SubjectSeqNo = y.SubjectSeqNo
                    findMaster2.Kumi = y.Kumi
                    L_JD_MSUBJECT_MASTER.Add(findMaster2)
                    nSeqNo += 1
                End If
            Next
        Next
        '科目実数(重複するseq noは上で設定)
        L_JD_JISUU.LIST.Clear()
        ' L_JD_JISUU is rebuilt only from records attached to subjects, so any other record is
        ' dropped. Records of BaseFlg 0 subjects take the subject's final number, and all others
        ' keep their own.
        For Each x As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            If x.JD_JISUU IsNot Nothing Then
                If x.BaseFlg = 0 Then
                    x.JD_JISUU.SubjectSeqNo = x.SubjectSeqNo
                End If
                L_JD_JISUU.LIST.Add(x.JD_JISUU)
            End If
            For Each y As JD_MSUBJECT In x.SubKamoku
                If y.JD_JISUU IsNot Nothing Then
                    If y.BaseFlg = 0 Then
                        y.JD_JISUU.SubjectSeqNo = y.SubjectSeqNo
                    End If
                    L_JD_JISUU.LIST.Add(y.JD_JISUU)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Appends in-scope subjects to L_JD_MSUBJECT without clearing it, numbering them against the
    ''' master as in ResetSubjectSeqNo. A matching L_JISUU record gets the new number as
    ''' NewSubjectSeqNo rather than in SubjectSeqNo, and L_JISUU is not moved into L_JD_JISUU.
    ''' </summary>
    Public Sub LoadMSubject(ByVal L_MSUBJECT As LIST_JD_MSUBJECT, ByVal L_JISUU As LIST_JD_JISUU, ByVal prmNen As Integer)
        Dim nSeqNo As Integer = L_JD_MSUBJECT_MASTER.GetMaxSeqNo(prmNen) + 1
        For Each x As JD_MSUBJECT In L_MSUBJECT.LIST
            If x.Nen <> prmNen AndAlso prmNen <> -1 Then Continue For
            Dim findMaster As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.親科目, x.SubjectCd, x.SubjectNm)
            If findMaster IsNot Nothing Then
                ' The lookup uses the old number, so it must run before x.SubjectSeqNo is
                ' overwritten. A subject without a matching record adds no hour count.
                Dim cur As JD_JISUU = L_JISUU.FindData(prmNen, ComShare.clsUtil.科目連番変換(x.SubjectCd, x.SubjectSeqNo, x.BaseFlg))
                If cur IsNot Nothing Then cur.NewSubjectSeqNo = findMaster.SubjectSeqNo
                x.SubjectSeqNo = findMaster.SubjectSeqNo
            Else
                '実数ファイル
                Dim cur As JD_JISUU = L_JISUU.FindData(prmNen, ComShare.clsUtil.科目連番変換(x.SubjectCd, x.SubjectSeqNo, x.BaseFlg))
                If cur IsNot Nothing Then cur.NewSubjectSeqNo = nSeqNo

                findMaster = New JD_MSUBJECT_MASTER
                findMaster.Nen = x.Nen
                findMaster.SubjectCd = x.SubjectCd
                findMaster.SubjectNm = x.SubjectNm
                findMaster.ChildFlg = JD_MSUBJECT_MASTER.科目区分.親科目
                findMaster.SubjectSeqNo = nSeqNo
                findMaster.Kumi = x.Kumi
                L_JD_MSUBJECT_MASTER.Add(findMaster)
                x.SubjectSeqNo = nSeqNo
                nSeqNo += 1
            End If
            L_JD_MSUBJECT.LIST.Add(x)
            For Each y As JD_MSUBJECT In x.SubKamoku
                Dim findMaster2 As JD_MSUBJECT_MASTER = L_JD_MSUBJECT_MASTER.FindData(prmNen, JD_MSUBJECT_MASTER.科目区分.子科目, y.SubjectCd, y.SubjectNm)
                ' ParentSeqNo takes the parent's number as settled just above.
                y.ParentSeqNo = x.SubjectSeqNo
                If findMaster2 IsNot Nothing Then
                    ' The hour-count lookup uses y's old number, so it must run before
                    ' y.SubjectSeqNo is overwritten.
                    Dim cur As JD_JISUU = L_JISUU.FindData(prmNen, ComShare.clsUtil.科目連番変換(y.SubjectCd, y.SubjectSeqNo, y.BaseFlg))
                    If cur IsNot Nothing Then cur.NewSubjectSeqNo = findMaster2.SubjectSeqNo
                    y.SubjectSeqNo = findMaster2.SubjectSeqNo
                Else
                    Dim cur As JD_JISUU = L_JISUU.FindData(prmNen, ComShare.clsUtil.科目連番変換(y.SubjectCd, y.SubjectSeqNo, y.BaseFlg))
                    If cur IsNot Nothing Then cur.NewSubjectSeqNo = nSeqNo
                    findMaster2 = New JD_MSUBJECT_MASTER
                    ' New child records take Nen and Kumi from the parent, whereas CopyMSubject
                    ' takes them from the child.
                    findMaster2.Nen = x.Nen
                    findMaster2.SubjectCd = y.SubjectCd
                    findMaster2.SubjectNm = y.SubjectNm
                    findMaster2.ChildFlg = JD_MSUBJECT_MASTER.科目区分.子科目
                    findMaster2.SubjectSeqNo = nSeqNo
                    findMaster2.Kumi = x.Kumi
                    L_JD_MSUBJECT_MASTER.Add(findMaster2)
                    y.SubjectSeqNo = nSeqNo
                    nSeqNo += 1
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Deletes one timetable, keyed by prmNen and prmRenNo, from the name list, then
    ''' L_JD_JIKANWARI_KOMA, then the main list.
    ''' </summary>
    Public Sub RemoveJikanwari(ByVal prmNen As Integer, ByVal prmRenNo As Integer)
        L_JD_JIKANWARI_NAME.DeleteAll(prmNen, prmRenNo)
        L_JD_JIKANWARI_KOMA.DeleteAll(prmNen, prmRenNo)
        L_JD_JIKANWARI.RemoveAll(prmNen, prmRenNo)
    End Sub
    ''' <summary>
    ''' Empties all three timetable lists for every year at once.
    ''' </summary>
    Public Sub RemoveAllJikanwari()
        L_JD_JIKANWARI_NAME.Clear()
        L_JD_JIKANWARI_KOMA.Clear()
        L_JD_JIKANWARI.LIST.Clear()
    End Sub


End Class
