' Merges a source subject list for one school year into this instance's own subject list, then
' carries the resulting subject sequence-number changes into related data. LoadAnotherData does
' the merge: it drops unsaved subjects, matches source subjects against the ones kept, gives new
' subjects sequence numbers from the subject master (creating master rows when none match), moves
' textbook data between two TCN objects, rewrites in-memory timetables and hour counts, and
' returns a map from old converted keys to new ones. The ExchangeJikanwariSeqNo overloads take
' such a map. One applies it to timetables and weekly plans loaded from and saved to the database,
' and the other applies it to the in-memory timetable for one RenNo. CheckAnotherData runs the
' same matching rule on two lists it is given and returns the duplicate-name check result, without
' touching instance state.
Option Strict Off
Option Explicit On

Imports ComClass.CL
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.DA
Imports ComLib
Imports ComShare.clsUtil
Imports ComLib.DB
Imports ComTeacher

Partial Public Class CL

    ''' <summary>
    ''' Instance state it changes: L_JD_MSUBJECT, L_JD_MSUBJECT_MASTER, L_JD_JIKANWARI and
    ''' L_JD_JISUU. It also changes the source subject objects it adopts, prmL_JD_JIKANWARI, and
    ''' both TCN objects. The returned dictionary maps each old subject key to its new key, where
    ''' both are produced by 科目連番変換.
    ''' </summary>
    Public Function LoadAnotherData(ByVal prmType As Enmロードタイプ, ByVal DSTTCN As TCN, ByVal SRCTCN As TCN, ByVal prmL_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal prmL_JD_JISUU As LIST_JD_JISUU, ByVal prmL_JD_JIKANWARI As LIST_JD_JIKANWARI, ByVal blnJikanwari As Boolean, ByVal prmNen As Integer, ByVal prmTeacherId As String, ByVal prmClassId As String) As Dictionary(Of Integer, Integer)

        Dim L_JD_MSUBJECT_WORK As New LIST_JD_MSUBJECT
        ' Snapshot of the subject list taken before unsaved subjects are removed; the renumbering
        ' map built further down is computed from this snapshot.
        L_JD_MSUBJECT_WORK.Copy(Me.L_JD_MSUBJECT)

        Dim dicCHANGESEQNO As Dictionary(Of Integer, Integer)

        ' Next free sequence number for subjects that have no master row, shared by parents and
        ' sub-subjects and incremented after each one.
        Dim maxSeqNo As Integer

        '転入先にある教科書の単元を削除
        For i As Integer = Me.L_JD_MSUBJECT.LIST.Count - 1 To 0 Step -1
            ' The loop runs from the end of the list so that the RemoveAt below never shifts an
            ' item that has not been visited yet.
            Dim vLJDMSUBJECT As JD_MSUBJECT = Me.L_JD_MSUBJECT.LIST(i)

            ' Only subjects with SaveFlag False are dropped. When loading from a teacher, their
            ' textbook unit, classification and moral-content rows in DSTTCN are also removed, for
            ' the parent key and for each sub-subject key.
            If vLJDMSUBJECT.SaveFlag = False Then
                If prmType = Enmロードタイプ.先生から Then
                    Dim Intキー As Integer = 科目連番変換(vLJDMSUBJECT.SubjectCd, vLJDMSUBJECT.SubjectSeqNo, vLJDMSUBJECT.BaseFlg)
                    DSTTCN.L_TC_KYOUKASHO_TANGEN.RemoveData(Intキー)
                    DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.RemoveData(Intキー)
                    DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.RemoveData(Intキー)

                    For Each vLJDSUBSUBJECT As JD_MSUBJECT In vLJDMSUBJECT.SubKamoku
                        Intキー = 科目連番変換(vLJDSUBSUBJECT.SubjectCd, vLJDSUBSUBJECT.SubjectSeqNo, vLJDSUBSUBJECT.BaseFlg)
                        DSTTCN.L_TC_KYOUKASHO_TANGEN.RemoveData(Intキー)
                        DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.RemoveData(Intキー)
                        DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.RemoveData(Intキー)
                    Next
                End If
                Me.L_JD_MSUBJECT.LIST.RemoveAt(i)
            End If
        Next


        '先に数字だけ(複写先のデータは期初設定後、単元・教科書番号を取得できるため)
        For Each vLJDMSUBJECT As JD_MSUBJECT In Me.L_JD_MSUBJECT.FindListByNen(prmNen)
            ' Hour counts are attached to the subject objects before any renumbering, so they
            ' travel with their subjects and can be re-keyed when L_JD_JISUU is rebuilt at the
            ' end.
            Dim dstSubjectSeqNo As Integer = 科目連番変換(vLJDMSUBJECT.SubjectCd, vLJDMSUBJECT.SubjectSeqNo, vLJDMSUBJECT.BaseFlg)
            vLJDMSUBJECT.JD_JISUU = Me.L_JD_JISUU.FindData(prmNen, dstSubjectSeqNo)
            For Each vLJDSUBSUBJECT As JD_MSUBJECT In vLJDMSUBJECT.SubKamoku
                dstSubjectSeqNo = 科目連番変換(vLJDSUBSUBJECT.SubjectCd, vLJDSUBSUBJECT.SubjectSeqNo, vLJDSUBSUBJECT.BaseFlg)
                vLJDSUBSUBJECT.JD_JISUU = Me.L_JD_JISUU.FindData(prmNen, dstSubjectSeqNo)
            Next
        Next

        ' Source subjects take their hour counts from the source hours list, using the source
        ' keys.
        For Each vLJDMSUBJECT As JD_MSUBJECT In prmL_JD_MSUBJECT.FindListByNen(prmNen)
            Dim srcSubjectSeqNo As Integer = 科目連番変換(vLJDMSUBJECT.SubjectCd, vLJDMSUBJECT.SubjectSeqNo, vLJDMSUBJECT.BaseFlg)
            vLJDMSUBJECT.JD_JISUU = prmL_JD_JISUU.FindData(prmNen, srcSubjectSeqNo)
            For Each vLJDSUBSUBJECT As JD_MSUBJECT In vLJDMSUBJECT.SubKamoku
                srcSubjectSeqNo = 科目連番変換(vLJDSUBSUBJECT.SubjectCd, vLJDSUBSUBJECT.SubjectSeqNo, vLJDSUBSUBJECT.BaseFlg)
                vLJDSUBSUBJECT.JD_JISUU = prmL_JD_JISUU.FindData(prmNen, srcSubjectSeqNo)
            Next
        Next


        '全てのデータを入れてみる
        maxSeqNo = Me.L_JD_MSUBJECT_MASTER.GetMaxSeqNo(prmNen) + 1

        For Each vSRCLJDMSUBJECT As JD_MSUBJECT In prmL_JD_MSUBJECT.FindListByNen(prmNen)

            Dim flagSameData As Boolean = False
            ' The code 99 is written onto the source object itself, so a subject with KeiHyojiFlg
            ' 1 is then matched by code and name, like other code-99 subjects.
            If vSRCLJDMSUBJECT.KeiHyojiFlg = 1 Then
                If vSRCLJDMSUBJECT.SubjectCd <> 99 Then
                    vSRCLJDMSUBJECT.SubjectCd = 99
                End If
            End If
            ' Matching rule: a subject whose code is not 99 matches any kept subject with the same
            ' code. A code-99 subject must also have the same SubjectNm.
            If vSRCLJDMSUBJECT.SubjectCd <> 99 Then
                For Each vDSTLJDMSUBJECT As JD_MSUBJECT In Me.L_JD_MSUBJECT.LIST
                    If vSRCLJDMSUBJECT.SubjectCd = vDSTLJDMSUBJECT.SubjectCd Then
                        flagSameData = True
                        Exit For
                    End If
                Next
            Else
                For Each vDSTLJDMSUBJECT As JD_MSUBJECT In Me.L_JD_MSUBJECT.LIST
                    If vSRCLJDMSUBJECT.SubjectCd = vDSTLJDMSUBJECT.SubjectCd _
                    AndAlso vSRCLJDMSUBJECT.SubjectNm = vDSTLJDMSUBJECT.SubjectNm Then
                        flagSameData = True
                        Exit For
                    End If
                Next
            End If

            ' A matched source subject is not added. With blnJikanwari set, its slots are removed
            ' from the passed timetable, with -1 as the first argument.
            If flagSameData = True Then
                If blnJikanwari = True Then
                    prmL_JD_JIKANWARI.RemoveSubjectSeqNo(-1, vSRCLJDMSUBJECT)
                End If
            Else
                ' An unmatched source subject object is adopted into this list and takes the given
                ' teacher and class ids.
                vSRCLJDMSUBJECT.TeacherId = prmTeacherId
                vSRCLJDMSUBJECT.ClassId = prmClassId
                Me.L_JD_MSUBJECT.LIST.Add(vSRCLJDMSUBJECT)

                'マスタは無ければ新規に追加
                Dim oldSubjectSeqNo As Integer
                ' The second FindData argument is 0 for parent subjects here and 1 for
                ' sub-subjects further down.
                Dim vDSTMSTLJDMSUBJECT As JD_MSUBJECT_MASTER = Me.L_JD_MSUBJECT_MASTER.FindData(prmNen, 0, vSRCLJDMSUBJECT.SubjectCd, vSRCLJDMSUBJECT.SubjectNm)

                ' Fallback for codes other than 99: the master row for the same code with an empty
                ' name is taken, and it is renamed to the source name.
                If vDSTMSTLJDMSUBJECT Is Nothing AndAlso vSRCLJDMSUBJECT.SubjectCd <> 99 Then
                    vDSTMSTLJDMSUBJECT = Me.L_JD_MSUBJECT_MASTER.FindData(prmNen, 0, vSRCLJDMSUBJECT.SubjectCd, String.Empty)
                    If vDSTMSTLJDMSUBJECT IsNot Nothing Then
                        vDSTMSTLJDMSUBJECT.SubjectNm = vSRCLJDMSUBJECT.SubjectNm
                    End If
                End If

                ' The source sequence number is kept, because the source-side key used for moving
                ' timetable and textbook data is built from it.
                oldSubjectSeqNo = vSRCLJDMSUBJECT.SubjectSeqNo

                ' With a master row, the subject reuses that row's sequence number, so the same
                ' code and name share one number within the year.
                If vDSTMSTLJDMSUBJECT IsNot Nothing Then
                    vSRCLJDMSUBJECT.OldSubjectSeqNo = vSRCLJDMSUBJECT.SubjectSeqNo
                    vSRCLJDMSUBJECT.SubjectSeqNo = vDSTMSTLJDMSUBJECT.SubjectSeqNo

                Else
                    ' Example: if the master's highest number for the year is 12, maxSeqNo starts
                    ' at 13. The first new subject and its new master row (ChildFlg 0, ModFlg 1)
                    ' both get 13, and the next one gets 14.
                    vSRCLJDMSUBJECT.OldSubjectSeqNo = vSRCLJDMSUBJECT.SubjectSeqNo
                    vSRCLJDMSUBJECT.SubjectSeqNo = maxSeqNo

                    vDSTMSTLJDMSUBJECT = New JD_MSUBJECT_MASTER
                    vDSTMSTLJDMSUBJECT.Nen = vSRCLJDMSUBJECT.Nen
                    vDSTMSTLJDMSUBJECT.SubjectCd = vSRCLJDMSUBJECT.SubjectCd
                    vDSTMSTLJDMSUBJECT.SubjectNm = vSRCLJDMSUBJECT.SubjectNm
                    vDSTMSTLJDMSUBJECT.ChildFlg = 0
                    vDSTMSTLJDMSUBJECT.SubjectSeqNo = maxSeqNo
                    vDSTMSTLJDMSUBJECT.Kumi = vSRCLJDMSUBJECT.Kumi
                    vDSTMSTLJDMSUBJECT.ModFlg = 1
                    Me.L_JD_MSUBJECT_MASTER.Add(vDSTMSTLJDMSUBJECT)
                    maxSeqNo += 1

                End If
                ' Data moves here only for a subject without sub-subjects. For a subject with
                ' sub-subjects, the data moves per sub-subject in the loop below.
                If vSRCLJDMSUBJECT.GetSubKamokuCount = 0 Then
                    If prmType = Enmロードタイプ.先生から Then

                        Dim srcSubjectSeqNo As Integer = 科目連番変換(vSRCLJDMSUBJECT.SubjectCd, oldSubjectSeqNo, vSRCLJDMSUBJECT.BaseFlg)
                        Dim dstSubjectSeqNo As Integer = 科目連番変換(vSRCLJDMSUBJECT.SubjectCd, vSRCLJDMSUBJECT.SubjectSeqNo, vSRCLJDMSUBJECT.BaseFlg)
                        If blnJikanwari = True Then
                            ' The passed timetable is rewritten from the source key to the
                            ' destination key before the textbook rows are moved.
                            prmL_JD_JIKANWARI.ExchangeSubjectSeqNo(prmNen, srcSubjectSeqNo, dstSubjectSeqNo)
                        End If


                        ' Textbook unit, classification and moral-content rows move from SRCTCN
                        ' into DSTTCN, under G_ClassId and the destination key.
                        SRCTCN.L_TC_KYOUKASHO_TANGEN.MoveData(DSTTCN.L_TC_KYOUKASHO_TANGEN, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)
                        SRCTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.MoveData(DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)
                        SRCTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.MoveData(DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)

                    End If
                End If

                ' Each sub-subject points to its parent's new sequence number, which was assigned
                ' above.
                For Each vSubSubjectDST As JD_MSUBJECT In vSRCLJDMSUBJECT.SubKamoku
                    vSubSubjectDST.TeacherId = prmTeacherId
                    vSubSubjectDST.ClassId = prmClassId
                    vSubSubjectDST.ParentSeqNo = vSRCLJDMSUBJECT.SubjectSeqNo

                    ' Sub-subjects are looked up with ChildFlg 1, and by code and name only; there
                    ' is no fallback by code alone as there is for parents.
                    vDSTMSTLJDMSUBJECT = Me.L_JD_MSUBJECT_MASTER.FindData(prmNen, 1, vSubSubjectDST.SubjectCd, vSubSubjectDST.SubjectNm)
                    oldSubjectSeqNo = vSubSubjectDST.SubjectSeqNo
                    If vDSTMSTLJDMSUBJECT IsNot Nothing Then
                        vSubSubjectDST.OldSubjectSeqNo = vSubSubjectDST.SubjectSeqNo
                        vSubSubjectDST.SubjectSeqNo = vDSTMSTLJDMSUBJECT.SubjectSeqNo

                    Else
                        vSubSubjectDST.OldSubjectSeqNo = vSubSubjectDST.SubjectSeqNo
                        vSubSubjectDST.SubjectSeqNo = maxSeqNo

                        vDSTMSTLJDMSUBJECT = New JD_MSUBJECT_MASTER
                        vDSTMSTLJDMSUBJECT.Nen = vSRCLJDMSUBJECT.Nen
                        vDSTMSTLJDMSUBJECT.SubjectCd = vSubSubjectDST.SubjectCd
                        vDSTMSTLJDMSUBJECT.SubjectNm = vSubSubjectDST.SubjectNm
                        vDSTMSTLJDMSUBJECT.ChildFlg = 1
                        vDSTMSTLJDMSUBJECT.SubjectSeqNo = maxSeqNo
                        vDSTMSTLJDMSUBJECT.Kumi = vSRCLJDMSUBJECT.Kumi
                        vDSTMSTLJDMSUBJECT.ModFlg = 1
                        Me.L_JD_MSUBJECT_MASTER.Add(vDSTMSTLJDMSUBJECT)
                        maxSeqNo += 1
                    End If
                    ' When loading from a teacher, data for every sub-subject moves here, with no
                    ' check on sub-subject counts.
                    If prmType = Enmロードタイプ.先生から Then

                        Dim srcSubjectSeqNo As Integer = 科目連番変換(vSubSubjectDST.SubjectCd, oldSubjectSeqNo, vSubSubjectDST.BaseFlg)
                        Dim dstSubjectSeqNo As Integer = 科目連番変換(vSubSubjectDST.SubjectCd, vSubSubjectDST.SubjectSeqNo, vSubSubjectDST.BaseFlg)
                        If blnJikanwari = True Then
                            prmL_JD_JIKANWARI.ExchangeSubjectSeqNo(prmNen, srcSubjectSeqNo, dstSubjectSeqNo)
                        End If


                        SRCTCN.L_TC_KYOUKASHO_TANGEN.MoveData(DSTTCN.L_TC_KYOUKASHO_TANGEN, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)
                        SRCTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.MoveData(DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)
                        SRCTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.MoveData(DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU, srcSubjectSeqNo, G_ClassId, dstSubjectSeqNo)

                    End If
                Next
            End If
        Next

        ' The list is sorted after all additions, before the old-to-new map is worked out.
        Me.L_JD_MSUBJECT.SortList()

        '授業の科目連番を修正
        dicCHANGESEQNO = New Dictionary(Of Integer, Integer)
        ' For each subject in the pre-merge snapshot, the map records old key to new key, covering
        ' each sub-subject instead of the parent when the parent has any.
        For Each vOldMSUBJECT As JD_MSUBJECT In L_JD_MSUBJECT_WORK.LIST
            ' 集計科目は授業時数に関係がないので見送り
            If vOldMSUBJECT.KeiHyojiFlg = 1 Then
                Continue For
            End If

            If vOldMSUBJECT.GetSubKamokuCount = 0 Then
                Dim srcSubjectSeqNo As Integer = 科目連番変換(vOldMSUBJECT.SubjectCd, vOldMSUBJECT.SubjectSeqNo, vOldMSUBJECT.BaseFlg)

                ' Pickup finds the subject in the merged list that stands for the old entry;
                ' entries it does not find get no map entry.
                Dim vNewMSUBJECT As JD_MSUBJECT = Me.L_JD_MSUBJECT.Pickup(vOldMSUBJECT)

                If vNewMSUBJECT IsNot Nothing Then
                    Dim convSubjectSeqNO As Integer


                    convSubjectSeqNO = 科目連番変換(vNewMSUBJECT.SubjectCd, vNewMSUBJECT.SubjectSeqNo, vNewMSUBJECT.BaseFlg)

                    ' Dictionary.Add throws if two snapshot entries produce the same old key, so
                    ' keys must be unique within the snapshot.
                    dicCHANGESEQNO.Add(srcSubjectSeqNo, convSubjectSeqNO)

                    ' Textbook data in DSTTCN is re-keyed only when the key actually changed.
                    If srcSubjectSeqNo <> convSubjectSeqNO Then
                        DSTTCN.L_TC_KYOUKASHO_TANGEN.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)
                        DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)
                        DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)
                    End If
                End If
            Else
                ' Same mapping as above, done per sub-subject.
                For Each vSubOldMSUBJECT As JD_MSUBJECT In vOldMSUBJECT.SubKamoku

                    Dim srcSubjectSeqNo As Integer = 科目連番変換(vSubOldMSUBJECT.SubjectCd, vSubOldMSUBJECT.SubjectSeqNo, vSubOldMSUBJECT.BaseFlg)

                    Dim vNewMSUBJECT As JD_MSUBJECT = Me.L_JD_MSUBJECT.Pickup(vSubOldMSUBJECT)

                    If vNewMSUBJECT IsNot Nothing Then
                        Dim convSubjectSeqNO As Integer


                        convSubjectSeqNO = 科目連番変換(vNewMSUBJECT.SubjectCd, vNewMSUBJECT.SubjectSeqNo, vNewMSUBJECT.BaseFlg)

                        dicCHANGESEQNO.Add(srcSubjectSeqNo, convSubjectSeqNO)

                        If srcSubjectSeqNo <> convSubjectSeqNO Then
                            DSTTCN.L_TC_KYOUKASHO_TANGEN.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)
                            DSTTCN.L_TC_KYOKASHO_BUNRUI_KOMOKU.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)
                            DSTTCN.L_TC_KYOKASHO_DOTOKU_NAIYO_KOMOKU.ExchangeSubjectSeqNo(srcSubjectSeqNo, convSubjectSeqNO)

                        End If


                    End If
                Next
            End If

        Next

        '次に、授業を修正
        For index As Integer = Me.L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1

            ' Only the first module of each timetable entry is remapped. A key with no map entry
            ' is left as it is, so nothing is removed from the timetable here.
            Dim vLJDJIKANWARI As JD_JIKANWARI = Me.L_JD_JIKANWARI.LIST(index)

            If vLJDJIKANWARI.Modules IsNot Nothing AndAlso vLJDJIKANWARI.Modules.Count > 0 Then

                Dim vOldMSUBJECT As JD_MSUBJECT = L_JD_MSUBJECT.FindData(vLJDJIKANWARI.Modules(0).SubjectSeqNo)

                If dicCHANGESEQNO.ContainsKey(vLJDJIKANWARI.Modules(0).SubjectSeqNo) = False Then
                Else
                    vLJDJIKANWARI.Modules(0).SubjectSeqNo = dicCHANGESEQNO(vLJDJIKANWARI.Modules(0).SubjectSeqNo)
                End If

            End If

        Next


        ' Hour counts are rebuilt from the subjects' attached counts, re-keyed to each subject's
        ' current key. Subjects without an attached count add no row, and counts of the subjects
        ' removed above are gone.
        Me.L_JD_JISUU.LIST.Clear()
        For Each vLJDMSUBJECT As JD_MSUBJECT In Me.L_JD_MSUBJECT.LIST
            If vLJDMSUBJECT.JD_JISUU IsNot Nothing Then
                Dim srcSubjectSeqNo As Integer = 科目連番変換(vLJDMSUBJECT.SubjectCd, vLJDMSUBJECT.SubjectSeqNo, vLJDMSUBJECT.BaseFlg)
                vLJDMSUBJECT.JD_JISUU.SubjectSeqNo = srcSubjectSeqNo
                Me.L_JD_JISUU.LIST.Add(vLJDMSUBJECT.JD_JISUU)
            End If
            For Each vSubLJDMSUBJECT As JD_MSUBJECT In vLJDMSUBJECT.SubKamoku
                If vSubLJDMSUBJECT.JD_JISUU IsNot Nothing Then
                    Dim srcSubjectSeqNo As Integer = 科目連番変換(vSubLJDMSUBJECT.SubjectCd, vSubLJDMSUBJECT.SubjectSeqNo, vSubLJDMSUBJECT.BaseFlg)
                    vSubLJDMSUBJECT.JD_JISUU.SubjectSeqNo = srcSubjectSeqNo
                    Me.L_JD_JISUU.LIST.Add(vSubLJDMSUBJECT.JD_JISUU)
                End If
            Next
        Next

        ' The map is the shape that both ExchangeJikanwariSeqNo overloads take.
        Return dicCHANGESEQNO
    End Function

    ''' <summary>
    ''' Changes prmDST in place: its unsaved entries are removed and unmatched source subjects are
    ''' added to it, and only then is the duplicate-name check run for the year.
    ''' </summary>
    Public Shared Function CheckAnotherData(ByVal prmSRC As LIST_JD_MSUBJECT, ByVal prmDST As LIST_JD_MSUBJECT, ByVal prmNen As Integer) As JD_MSUBJECT()

        For index As Integer = prmDST.LIST.Count - 1 To 0 Step -1
            Dim vLJD_MSUBJECT As JD_MSUBJECT = prmDST.LIST(index)

            If vLJD_MSUBJECT.SaveFlag = False Then
                ' Removed from the end of the list so that RemoveAt does not skip items.
                prmDST.LIST.RemoveAt(index)
            End If
        Next

        ' Same matching rule as LoadAnotherData, but KeiHyojiFlg is not used to force code 99, and
        ' source objects are not modified.
        For Each vLJD_MSUBJECT As JD_MSUBJECT In prmSRC.FindListByNen(prmNen)
            Dim flagSameData As Boolean = False

            If vLJD_MSUBJECT.SubjectCd <> 99 Then
                For Each vDSTLJDMSUBJECT As JD_MSUBJECT In prmDST.LIST
                    If vLJD_MSUBJECT.SubjectCd = vDSTLJDMSUBJECT.SubjectCd Then
                        flagSameData = True
                        Exit For
                    End If
                Next
            Else
                For Each vDSTLJDMSUBJECT As JD_MSUBJECT In prmDST.LIST
                    If vLJD_MSUBJECT.SubjectCd = vDSTLJDMSUBJECT.SubjectCd _
                    AndAlso vLJD_MSUBJECT.SubjectNm = vDSTLJDMSUBJECT.SubjectNm Then
                        flagSameData = True
                        Exit For
                    End If
                Next
            End If

            If flagSameData = True Then
            Else
                ' The source item is added as it is, with no sequence number or id changes.
                prmDST.LIST.Add(vLJD_MSUBJECT)
            End If

        Next

        Return prmDST.CheckDuplicateName(prmNen)

    End Function

    ''' <summary>
    ''' 学年での授業連番が変わっている場合に更新
    ''' </summary>
    Public Sub ExchangeJikanwariSeqNo(ByVal DB As clsDB, ByVal dic As Dictionary(Of Integer, Integer))

        ' Subject teachers (教科担任) update class-level and per-child timetables and weekly plans;
        ' every other teacher kind updates its teacher-level lists.
        If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.教科担任) Then
            ' Loaded from the database for the current teacher and class, and saved back after the
            ' changes.
            Dim L_JD_JIKANWARI As New LIST_JD_JIKANWARI(DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.クラス単位, G_ClassId)

            ' Timetable entries can be removed, so the list is walked from the end.
            For index As Integer = L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1
                Dim vJD_JIKANWARI As JD_JIKANWARI = L_JD_JIKANWARI.LIST(index)
                If vJD_JIKANWARI.Modules IsNot Nothing AndAlso vJD_JIKANWARI.Modules.Count > 0 Then

                    Dim sMSUBJECT As JD_MSUBJECT = L_JD_MSUBJECT.FindDataEx(G_Nen, vJD_JIKANWARI.Modules(0).SubjectSeqNo)

                    ' Entries whose first-module subject has BaseFlg 1 are left untouched.
                    If sMSUBJECT.BaseFlg <> 1 Then

                        ' A mapped key is rewritten; an entry whose key is not in the map is
                        ' deleted. Example: with map {5→9}, an entry holding 5 becomes 9 and an
                        ' entry holding 7 is removed.
                        If dic.ContainsKey(vJD_JIKANWARI.Modules(0).SubjectSeqNo) = True Then
                            vJD_JIKANWARI.Modules(0).SubjectSeqNo = dic(vJD_JIKANWARI.Modules(0).SubjectSeqNo)
                        Else
                            L_JD_JIKANWARI.LIST.RemoveAt(index)
                        End If

                    End If
                End If
            Next

            L_JD_JIKANWARI.Save(G_TeacherId)


            ' The same update runs on the per-child timetable of each entry in L_JD_BASE, and each
            ' one is saved separately.
            For Each vJD_BASE As JD_BASE In L_JD_BASE.LIST
                Dim L_JD_JIKANWARI_JIDO As New LIST_JD_JIKANWARI(DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.児童単位, vJD_BASE.JidoId)

                For index As Integer = L_JD_JIKANWARI_JIDO.LIST.Count - 1 To 0 Step -1
                    Dim vJD_JIKANWARI As JD_JIKANWARI = L_JD_JIKANWARI_JIDO.LIST(index)
                    If vJD_JIKANWARI.Modules IsNot Nothing AndAlso vJD_JIKANWARI.Modules.Count > 0 Then
                        Dim sMSUBJECT As JD_MSUBJECT = L_JD_MSUBJECT.FindDataEx(G_Nen, vJD_JIKANWARI.Modules(0).SubjectSeqNo)

                        If sMSUBJECT.BaseFlg <> 1 Then

                            If dic.ContainsKey(vJD_JIKANWARI.Modules(0).SubjectSeqNo) = True Then
                                vJD_JIKANWARI.Modules(0).SubjectSeqNo = dic(vJD_JIKANWARI.Modules(0).SubjectSeqNo)
                            Else
                                L_JD_JIKANWARI_JIDO.LIST.RemoveAt(index)
                            End If

                        End If

                    End If

                Next

                L_JD_JIKANWARI_JIDO.Save(G_TeacherId)

            Next


            ' Weekly plans are only remapped, never pruned. Every module is checked, not just the
            ' first, and values of zero or below are skipped.
            Dim L_JD_SYUUAN As New LIST_JD_SYUUAN(DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.クラス単位, G_ClassId)

            For index As Integer = L_JD_SYUUAN.LIST.Count - 1 To 0 Step -1
                For Each vSyuuanModule As JD_MODULE In L_JD_SYUUAN.LIST(index).Modules
                    If 0 < vSyuuanModule.SubjectSeqNo Then
                        If dic.ContainsKey(vSyuuanModule.SubjectSeqNo) = True Then
                            vSyuuanModule.SubjectSeqNo = dic(vSyuuanModule.SubjectSeqNo)
                        End If
                    End If
                Next
            Next
            L_JD_SYUUAN.Save()

            For Each vJD_BASE As JD_BASE In L_JD_BASE.LIST

                Dim L_JD_SYUUAN_JIDO As New LIST_JD_SYUUAN(DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.児童単位, vJD_BASE.JidoId)

                For index As Integer = L_JD_SYUUAN_JIDO.LIST.Count - 1 To 0 Step -1
                    For Each vSyuuanModule As JD_MODULE In L_JD_SYUUAN_JIDO.LIST(index).Modules
                        If 0 < vSyuuanModule.SubjectSeqNo Then
                            If dic.ContainsKey(vSyuuanModule.SubjectSeqNo) = True Then
                                vSyuuanModule.SubjectSeqNo = dic(vSyuuanModule.SubjectSeqNo)
                            End If
                        End If
                    Next
                Next

                ' Each child's weekly plan is saved after it has been remapped.
                L_JD_SYUUAN_JIDO.Save()

            Next

        Else
            ' Teacher-level timetable: no BaseFlg check here, so every entry with modules is
            ' remapped, or removed when its key is unmapped.
            Dim L_JD_JIKANWARI As New LIST_JD_JIKANWARI(DB, G_TeacherId, LIST_JD_JIKANWARI.Enum週案種別.先生単位, String.Empty)
            For index As Integer = L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1
                Dim vJD_JIKANWARI As JD_JIKANWARI = L_JD_JIKANWARI.LIST(index)
                If vJD_JIKANWARI.Modules IsNot Nothing AndAlso vJD_JIKANWARI.Modules.Count > 0 Then
                    Dim sMSUBJECT As JD_MSUBJECT = L_JD_MSUBJECT.FindData(vJD_JIKANWARI.Modules(0).SubjectSeqNo)
                    If dic.ContainsKey(vJD_JIKANWARI.Modules(0).SubjectSeqNo) = True Then
                        vJD_JIKANWARI.Modules(0).SubjectSeqNo = dic(vJD_JIKANWARI.Modules(0).SubjectSeqNo)
                    Else
                        L_JD_JIKANWARI.LIST.RemoveAt(index)
                    End If
                End If
            Next
            L_JD_JIKANWARI.Save(G_TeacherId)

            ' Teacher-level weekly plan: mapped keys are rewritten, and unmapped or non-positive
            ' values are left as they are.
            Dim L_JD_SYUUAN As New LIST_JD_SYUUAN(DB, G_TeacherId, LIST_JD_SYUUAN.Enum週案種別.先生単位, String.Empty)
            For index As Integer = L_JD_SYUUAN.LIST.Count - 1 To 0 Step -1
                For Each vSyuuanModule As JD_MODULE In L_JD_SYUUAN.LIST(index).Modules
                    If 0 < vSyuuanModule.SubjectSeqNo Then
                        If dic.ContainsKey(vSyuuanModule.SubjectSeqNo) = True Then
                            vSyuuanModule.SubjectSeqNo = dic(vSyuuanModule.SubjectSeqNo)
                        Else
                        End If
                    End If
                Next
            Next
            L_JD_SYUUAN.Save()

        End If

    End Sub

    ''' <summary>
    ''' 学年での授業連番が変わっている場合に更新
    ''' </summary>
    Public Sub ExchangeJikanwariSeqNo(ByVal dic As Dictionary(Of Integer, Integer), ByVal prmRenNo As Integer)


        ' Works on the in-memory timetable and does not save it. Only entries whose RenNo equals
        ' prmRenNo are affected.
        For index As Integer = L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1
            Dim vJD_JIKANWARI As JD_JIKANWARI = L_JD_JIKANWARI.LIST(index)
            If vJD_JIKANWARI.RenNo <> prmRenNo Then
                Continue For
            End If
            If vJD_JIKANWARI.Modules IsNot Nothing AndAlso vJD_JIKANWARI.Modules.Count > 0 Then
                If dic.ContainsKey(vJD_JIKANWARI.Modules(0).SubjectSeqNo) = True Then
                    vJD_JIKANWARI.Modules(0).SubjectSeqNo = dic(vJD_JIKANWARI.Modules(0).SubjectSeqNo)
                Else
                    ' As in the database overload, an entry whose first-module key is not in the
                    ' map is removed, which is why the loop runs backwards.
                    L_JD_JIKANWARI.LIST.RemoveAt(index)
                End If
            End If
        Next

    End Sub

End Class
