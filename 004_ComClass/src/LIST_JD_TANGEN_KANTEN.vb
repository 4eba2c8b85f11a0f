' Builds per-JidoId, per-SubjectCd collections of JD_TANGEN_KANTEN score records and turns
' filtered subsets of them into JD_RESULT, JD_CHART and JD_SUII summaries. SelectList walks each
' distinct JidoId in P_JD_BASE, each subject and each Gaki. For every unit it calls
' SetTangenGoukei, which reads P_TC_TANGEN, P_TC_KANTEN and P_JD_TEST and stores in KEY a running
' summary record per KantenCd plus one copy per test item. The FindList and FindData overloads
' share the private _FindStructure: each fills it, then hands the KeyFind and Find predicates to
' List.FindAll, so a search must fill it before every FindAll. Most Total, Pickup and Average
' methods search KEY, drop records of held units, of P or V units not enabled in TC_SAIYO, or of
' the unused side of the 国語 pairing, and pass the rest to DataTotal. DataTotal sums raw and
' OmomiRitsu-weighted scores and derives rates and A/B/C grades from them.
Imports ComLib.clsDirectoryIO
Imports ComLib.ComLib
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst

Public Class LIST_JD_TANGEN_KANTEN

    ''' <summary>
    ''' Carries the criteria of the current search to KeyFind and Find, because List.FindAll passes
    ''' its predicate only the element. These values leave a field open: an empty or Nothing JidoId,
    ''' SubjectCd -1, Gaki -1 or 9, and TangenCd empty or 9999999999. Nyujun has no open value and
    ''' is compared exactly. KantenCd goes to MatchKanten, and -1 or 99 also trigger the 国語 pairing
    ''' rule in Find.
    ''' </summary>
    Private Structure FindStructure

        Dim Gaki As Integer
        Dim JidoId As String
        Dim SubjectCd As Integer
        Dim TangenCd As String
        Dim Nyujun As Integer
        Dim KantenCd As Integer
        Dim PKanten As Boolean
        Dim CKanten As Boolean

    End Structure

    ''' <summary>
    ''' Holds one entry per JidoId and SubjectCd pair, and each entry owns the JD_TANGEN_KANTEN list
    ''' for that pair. SelectList replaces the whole list and SetData adds to it. KEY is Nothing
    ''' until something assigns it, so a search made before that throws on KEY.FindAll.
    ''' </summary>
    Public Property KEY As List(Of JD_TANGEN_KANTEN_KEY) = Nothing
    Public Property P_SY_SUBJECT As TaldeLix.LIST_SY_SUBJECT
    Public Property P_SY_GAKI As TaldeLix.LIST_SY_GAKI
    Public Property P_SY_KANTEN As TaldeLix.LIST_SY_KANTEN
    Public Property P_TC_SAIYO As ComTeacher.LIST_TC_SAIYO = Nothing
    Public Property P_TC_SAIYO_MINI As ComTeacher.LIST_TC_SAIYO_MINI = Nothing
    Public Property P_TC_SAIYOKANTEN As ComTeacher.LIST_TC_SAIYOKANTEN = Nothing
    Public Property P_TC_TANGEN As ComTeacher.LIST_TC_TANGEN = Nothing
    Public Property P_TC_KANTEN As ComTeacher.LIST_TC_KANTEN = Nothing
    ''' <summary>
    ''' P_JD_BASE supplies the rows SelectList walks, and P_JD_TEST supplies the per-item scores
    ''' SetTangenGoukei reads. Both must be set before SelectList runs.
    ''' </summary>
    Public Property P_JD_BASE As LIST_JD_BASE = Nothing
    Public Property P_JD_TEST As LIST_JD_TEST = Nothing

    ''' <summary>
    ''' Passed to P_SY_GAKI.FindList in SelectList to choose which Gaki values are walked for every
    ''' JidoId and subject.
    ''' </summary>
    Public Property P_GakiSei As Integer
    ''' <summary>
    ''' P_Gaki and P_SubjectCd restrict SelectList to one Gaki or one subject, and -1 keeps all.
    ''' Both constructors call SelectList before a caller can change these, so the first build
    ''' always covers everything. To narrow the data, set them and call SelectList again.
    ''' </summary>
    Public Property P_Gaki As Integer = -1
    Public Property P_SubjectCd As Integer = -1
    Public Property P_Omomi As Boolean = True

    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Every FindList and FindData overload and SetData overwrites this structure and then runs
    ''' FindAll. No other search may run between those two steps, for example from inside a
    ''' predicate or from a second thread.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' Takes the lookup lists, P_JD_BASE and P_JD_TEST from prmCL and builds KEY at once. prmCL
    ''' must already hold those lists, because SelectList iterates P_JD_BASE.LIST and queries the
    ''' others before the constructor returns.
    ''' </summary>
    Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmCL As CL)

        Try

            _DB = prmDB

            P_SY_SUBJECT = prmCL.SY.L_SY_SUBJECT
            P_SY_GAKI = prmCL.SY.L_SY_GAKI
            P_SY_KANTEN = prmCL.SY.L_SY_KANTEN

            P_TC_SAIYO = prmCL.TCN.L_TC_SAIYO
            P_TC_SAIYOKANTEN = prmCL.TCN.L_TC_SAIYOKANTEN
            P_TC_SAIYO_MINI = prmCL.TCN.L_TC_SAIYO_MINI
            P_TC_TANGEN = prmCL.TCN.L_TC_TANGEN
            P_TC_KANTEN = prmCL.TCN.L_TC_KANTEN

            P_JD_BASE = prmCL.L_JD_BASE
            P_JD_TEST = prmCL.L_JD_TEST
            P_GakiSei = prmCL.TC.D_TC_INFO.Gakisei

            ' Runs with P_Gaki and P_SubjectCd still at -1, because property initializers run
            ' before the constructor body, so KEY covers every Gaki and subject.
            SelectList()

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace. The Try
            ' blocks throughout the class add no handling of their own.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Leaves KEY and every list property at Nothing. A caller must assign the lists and then call
    ''' SelectList, or assign KEY directly, before any search or total.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Works like the CL constructor, except that the lookup lists come from prmSY and prmTCN.
    ''' P_JD_BASE and P_JD_TEST are also built anew through prmDB instead of being shared with
    ''' prmCL.
    ''' </summary>
    Sub New(ByVal prmDB As ComLib.DB.clsDB, _
            ByVal prmSY As TaldeLix.SY, _
            ByVal prmTCN As ComTeacher.TCN, _
            ByVal prmCL As CL)

        Try

            _DB = prmDB

            P_SY_SUBJECT = prmSY.L_SY_SUBJECT
            P_SY_GAKI = prmSY.L_SY_GAKI
            P_SY_KANTEN = prmSY.L_SY_KANTEN

            P_TC_SAIYO = prmTCN.L_TC_SAIYO
            P_TC_SAIYOKANTEN = prmTCN.L_TC_SAIYOKANTEN
            P_TC_SAIYO_MINI = prmTCN.L_TC_SAIYO_MINI
            P_TC_TANGEN = prmTCN.L_TC_TANGEN
            P_TC_KANTEN = prmTCN.L_TC_KANTEN

            ' The base and test lists are loaded here through prmDB, so KEY is built from data
            ' fetched at this point rather than from lists already held by prmCL.
            P_JD_BASE = New LIST_JD_BASE(prmDB, prmTCN.TC, String.Empty, True)
            P_JD_TEST = New LIST_JD_TEST(prmDB, prmCL, String.Empty)
            P_GakiSei = prmCL.TC.D_TC_INFO.Gakisei

            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds KEY from P_JD_BASE. For each distinct JidoId, each subject allowed by P_SubjectCd
    ''' and each Gaki allowed by P_Gaki, it lists the units of that row's TeacherId and Nen.
    ''' SetTangenGoukei then appends each unit's records to the list under that JidoId and subject.
    ''' </summary>
    Public Sub SelectList()

        Try

            ' Replacing KEY discards everything added earlier, including records merged in through
            ' SetData.
            KEY = New List(Of JD_TANGEN_KANTEN_KEY)
            Dim AlreadyList As New List(Of String)

            ' Only the first JD_BASE row for a JidoId is used; later rows with the same JidoId are
            ' skipped whatever their TeacherId or Nen. The order of P_JD_BASE.LIST therefore
            ' decides which TeacherId and Nen drive the unit lookups for that JidoId.
            For Each JD_BASE As JD_BASE In P_JD_BASE.LIST

                '過年度対応
                If AlreadyList.Contains(JD_BASE.JidoId) = True Then
                    Continue For
                Else
                    AlreadyList.Add(JD_BASE.JidoId)
                End If

                For Each subject As TaldeLix.SY_SUBJECT In P_SY_SUBJECT.LIST

                    ' A P_SubjectCd of -1 keeps every subject in P_SY_SUBJECT.LIST.
                    If subject.SubjectCd <> P_SubjectCd AndAlso P_SubjectCd <> -1 Then Continue For

                    Dim LIST As New List(Of JD_TANGEN_KANTEN)
                    ' The key is added before any unit is read, so a JidoId and subject with no
                    ' scored units still get a key whose record list stays empty. KeyFind can
                    ' match such keys, and the searches then simply return nothing from them.
                    Dim rec As New JD_TANGEN_KANTEN_KEY
                    rec.JidoId = JD_BASE.JidoId
                    rec.SubjectCd = subject.SubjectCd
                    rec.L_JD_TANGEN_KANTEN = LIST
                    KEY.Add(rec)

                    ' A P_Gaki of -1 keeps every Gaki that P_SY_GAKI returns for P_GakiSei.
                    For Each SY_GAKI As TaldeLix.SY_GAKI In P_SY_GAKI.FindList(P_GakiSei)

                        If SY_GAKI.Gaki <> P_Gaki AndAlso P_Gaki <> -1 Then Continue For

                        ' Units are looked up by the TeacherId and Nen of this JD_BASE row, so a
                        ' JidoId is scored against that teacher's unit setup for the given Gaki
                        ' and subject.
                        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = P_TC_TANGEN.FindList(JD_BASE.TeacherId, JD_BASE.Nen, SY_GAKI.Gaki, subject.SubjectCd)

                        For Each TC_TANGEN As ComTeacher.TC_TANGEN In L_TC_TANGEN
                            ' SetTangenGoukei appends to LIST, the same List object already stored
                            ' in rec.L_JD_TANGEN_KANTEN, so the new records become visible through
                            ' KEY without being added again.
                            SetTangenGoukei(SY_GAKI.Gaki, JD_BASE, TC_TANGEN.SubjectCd, TC_TANGEN.TangenCd, LIST)
                        Next

                    Next

                Next

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' The shorthand overloads fill the missing criteria with String.Empty and -1, which KeyFind
    ''' and Find treat as open. The unit filter and KantenCd -1 then go through the pairing rule and
    ''' MatchKanten.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_TANGEN_KANTEN)
        Try
            Return FindList(prmGaki, String.Empty, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String) As List(Of JD_TANGEN_KANTEN)

        Try

            Return FindList(prmGaki, prmJidoId, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer) As List(Of JD_TANGEN_KANTEN)
        Try
            Return FindList(prmGaki, prmJidoId, prmSubjectCd, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Which overload runs depends on the type of the fourth argument: a String selects this
    ''' TangenCd overload, and an Integer selects the KantenCd one below. KantenCd is set to -1
    ''' here, so 国語 records go through the Gengo pairing rule in Find. Nyujun -1 returns only
    ''' records whose Nyujun is -1.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String) As List(Of JD_TANGEN_KANTEN)

        Try

            Dim LIST As New List(Of JD_TANGEN_KANTEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = -1
            _FindStructure.KantenCd = -1
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            ' KeyFind first narrows KEY by JidoId and SubjectCd, then Find filters each matching
            ' key's records. The result follows KEY order and then record order, and holds the
            ' stored records themselves rather than new ones.
            Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

            For Each REC As JD_TANGEN_KANTEN_KEY In FIND_KEY
                For Each rec2 As JD_TANGEN_KANTEN In REC.L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                    LIST.Add(rec2)
                Next
            Next

            Return LIST

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Leaves the unit filter open and matches KantenCd through MatchKanten, with JidoId and
    ''' SubjectCd as given and Nyujun fixed at -1.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmKantenCd As Integer) As List(Of JD_TANGEN_KANTEN)

        Try

            Dim LIST As New List(Of JD_TANGEN_KANTEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = String.Empty
            _FindStructure.Nyujun = -1
            _FindStructure.KantenCd = prmKantenCd

            If ComShare.clsUtil.GetCKanten(prmKantenCd) = 0 Then
                _FindStructure.PKanten = True
                _FindStructure.CKanten = False
            ElseIf ComShare.clsUtil.GetPKanten(prmKantenCd) = 0 Then
                _FindStructure.PKanten = False
                _FindStructure.CKanten = True
            Else
                _FindStructure.PKanten = False
                _FindStructure.CKanten = False
            End If

            Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

            For Each REC As JD_TANGEN_KANTEN_KEY In FIND_KEY
                For Each rec2 As JD_TANGEN_KANTEN In REC.L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                    LIST.Add(rec2)
                Next
            Next

            Return LIST

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Combines the unit filter and the KantenCd filter for one JidoId. GetKantenInfo and the
    ''' Gengo-aware GetKantenInfo overload use it to collect one kanten of one unit.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmKantenCd As Integer) As List(Of JD_TANGEN_KANTEN)

        Try

            Dim LIST As New List(Of JD_TANGEN_KANTEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = -1
            _FindStructure.KantenCd = prmKantenCd

            If ComShare.clsUtil.GetCKanten(prmKantenCd) = 0 Then
                _FindStructure.PKanten = True
                _FindStructure.CKanten = False
            ElseIf ComShare.clsUtil.GetPKanten(prmKantenCd) = 0 Then
                _FindStructure.PKanten = False
                _FindStructure.CKanten = True
            Else
                _FindStructure.PKanten = False
                _FindStructure.CKanten = False
            End If

            Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

            For Each REC As JD_TANGEN_KANTEN_KEY In FIND_KEY
                For Each rec2 As JD_TANGEN_KANTEN In REC.L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                    LIST.Add(rec2)
                Next
            Next

            Return LIST

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Leaves JidoId open, so records from every JidoId in KEY are returned. The class-average
    ''' methods then count distinct JidoIds with CountJido.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmKantenCd As Integer) As List(Of JD_TANGEN_KANTEN)

        Try

            Dim LIST As New List(Of JD_TANGEN_KANTEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = String.Empty
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = -1
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            If prmKantenCd <> -1 Then

                If ComShare.clsUtil.GetCKanten(prmKantenCd) = 0 Then
                    _FindStructure.PKanten = True
                    _FindStructure.CKanten = False
                ElseIf ComShare.clsUtil.GetPKanten(prmKantenCd) = 0 Then
                    _FindStructure.PKanten = False
                    _FindStructure.CKanten = True
                Else
                    _FindStructure.PKanten = False
                    _FindStructure.CKanten = False
                End If

            End If

            Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

            For Each REC As JD_TANGEN_KANTEN_KEY In FIND_KEY
                For Each rec2 As JD_TANGEN_KANTEN In REC.L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                    LIST.Add(rec2)
                Next
            Next

            Return LIST

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Find compares Nyujun exactly. A real Nyujun therefore returns the per-item copies that
    ''' SetTangenGoukei made for that test item, whose Nyujun comes from the JD_TEST row, across all
    ''' JidoIds.
    ''' </summary>
    Public Function FindList(ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmNyujun As Integer, _
                             ByVal prmKantenCd As Integer) As List(Of JD_TANGEN_KANTEN)

        Try

            Dim LIST As New List(Of JD_TANGEN_KANTEN)

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = String.Empty
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = prmNyujun
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

            For Each REC As JD_TANGEN_KANTEN_KEY In FIND_KEY
                For Each rec2 As JD_TANGEN_KANTEN In REC.L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                    LIST.Add(rec2)
                Next
            Next

            Return LIST

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the first match under the first matching key. With no match it returns a fresh
    ''' JD_TANGEN_KANTEN, and callers such as SetTangenGoukei and GetKantenInfo tell that case apart
    ''' by its empty JidoId.
    ''' </summary>
    Public Function FindData(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmKantenCd As Integer) As JD_TANGEN_KANTEN

        Try

            Dim rec As New JD_TANGEN_KANTEN

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = -1
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            Dim LIST1 As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)
            If LIST1.Count > 0 Then

                ' Only LIST1(0) is searched, so when JidoId or SubjectCd is left open and several
                ' keys match, records under the later keys are not considered.
                Dim LIST2 As List(Of JD_TANGEN_KANTEN) = LIST1(0).L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                If LIST2.Count > 0 Then
                    rec = LIST2(0)
                End If

            End If

            Return rec

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same as the previous FindData but with an exact Nyujun, so it can return one specific
    ''' per-item copy rather than a summary record.
    ''' </summary>
    Public Function FindData(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmTangenCd As String, _
                             ByVal prmNyujun As Integer, _
                             ByVal prmKantenCd As Integer) As JD_TANGEN_KANTEN

        Try

            Dim rec As New JD_TANGEN_KANTEN

            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = prmNyujun
            _FindStructure.KantenCd = prmKantenCd
            _FindStructure.PKanten = False
            _FindStructure.CKanten = False

            Dim LIST1 As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)
            If LIST1.Count > 0 Then

                Dim LIST2 As List(Of JD_TANGEN_KANTEN) = LIST1(0).L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)
                If LIST2.Count > 0 Then
                    rec = LIST2(0)
                End If

            End If

            Return rec

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Decides whether a key is searched. An empty or Nothing JidoId and a SubjectCd of -1 match
    ''' every key, and anything else must equal the key's value.
    ''' </summary>
    Private Function KeyFind(ByVal x As JD_TANGEN_KANTEN_KEY) As Boolean

        Try

            If (x.JidoId <> _FindStructure.JidoId AndAlso String.IsNullOrEmpty(_FindStructure.JidoId) = False) OrElse _
                (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1) Then Return False

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Decides whether a stored record matches the current _FindStructure. The checks run in order,
    ''' Gaki, TangenCd, Nyujun and then KantenCd, and the first failing check returns False.
    ''' </summary>
    Private Function Find(ByVal x As JD_TANGEN_KANTEN) As Boolean

        Try

            ' Gaki -1 and 9 both leave the Gaki filter open. A search for Gaki 9 therefore returns
            ' records of every Gaki, not only those stored with Gaki 9.
            If x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1 _
            AndAlso _FindStructure.Gaki <> 9 Then Return False

            ' An empty TangenCd and 9999999999 both leave the unit filter open.
            If x.TangenCd <> _FindStructure.TangenCd AndAlso _FindStructure.TangenCd <> "9999999999" _
            AndAlso String.IsNullOrEmpty(_FindStructure.TangenCd) = False Then Return False

            ' Nyujun has no open value. A search with -1 matches only records whose Nyujun is -1,
            ' and records carrying a real Nyujun are skipped unless that exact Nyujun is asked
            ' for.
            If x.Nyujun <> _FindStructure.Nyujun Then Return False

            ' With KantenCd -1 or 99, the unit's Gengo decides which side of the 国語 pair is
            ' returned. Units with Gengo 後 return C_知技漢字 and C_知技言葉 but not C_知技知技, and other
            ' units the reverse. Other KantenCd values of a 国語 record fall through to MatchKanten.
            If _FindStructure.KantenCd = -1 OrElse _FindStructure.KantenCd = 99 Then
                If x.SubjectCd.ToString = clsCst.教科コード.国語.ToID Then
                    ' Looks the unit up by Gaki, SubjectCd and TangenCd only, without TeacherId or
                    ' Nen, through the three-argument FindData of P_TC_TANGEN.
                    Dim rec As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(x.Gaki, x.SubjectCd, x.TangenCd)
                    If rec.Gengo = clsCst.ペア区分.後 Then
                        If x.KantenCd = C_知技漢字 OrElse x.KantenCd = C_知技言葉 Then
                            Return True
                        ElseIf x.KantenCd = C_知技知技 Then
                            Return False
                        End If
                    Else
                        If x.KantenCd = C_知技知技 Then
                            Return True
                        ElseIf x.KantenCd = C_知技漢字 OrElse x.KantenCd = C_知技言葉 Then
                            Return False
                        End If
                    End If
                End If
            End If

            ' Every case not settled above is decided by ComShare.clsUtil.MatchKanten, with the
            ' search KantenCd first and the record's KantenCd second.
            If ComShare.clsUtil.MatchKanten(_FindStructure.KantenCd, x.KantenCd) = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds one unit's scores for one JD_BASE row and Gaki to LIST. For each TC_KANTEN item with a
    ''' usable JD_TEST row, it adds the item into the summary record for that KantenCd, creating the
    ''' record if needed, and then appends a separate per-item copy. The summary is found through
    ''' FindData, so it uses _FindStructure and relies on LIST already being reachable from KEY.
    ''' </summary>
    Public Sub SetTangenGoukei(ByVal prmGaki As Integer, _
                               ByVal prmJD_BASE As JD_BASE, _
                               ByVal prmSubjectCd As Integer, _
                               ByVal prmTangenCd As String, _
                               ByRef LIST As List(Of JD_TANGEN_KANTEN))

        Try

            ' TC_TANGEN supplies Status, Gengo, OmomiRitsu and SubjectCd. L_TC_KANTEN lists the
            ' scored items of the unit, each with its own Nyujun, KantenCd, Haiten, HyokaA and
            ' HyokaB.
            Dim TC_TANGEN As ComTeacher.TC_TANGEN = P_TC_TANGEN.FindData(prmJD_BASE.TeacherId, prmJD_BASE.Nen, prmGaki, prmSubjectCd, prmTangenCd)
            Dim L_TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = P_TC_KANTEN.FindList(prmJD_BASE.TeacherId, prmJD_BASE.Nen, prmGaki, prmSubjectCd, prmTangenCd)

            For Each TC_KANTEN As ComTeacher.TC_KANTEN In L_TC_KANTEN

                ' The test row is matched on the unit's Status as well as on Nyujun and KantenCd,
                ' so scores recorded under another Status value are not picked up here.
                Dim REC_TEST_JIDO As JD_TEST = Me.P_JD_TEST.FindData(prmGaki, prmJD_BASE.JidoId, prmSubjectCd, prmTangenCd, TC_TANGEN.Status, TC_KANTEN.Nyujun, TC_KANTEN.KantenCd)

                ' Deleted rows, and rows whose Syosetsu differs from the unit's Status, are left
                ' out of both the summary and the per-item copy.
                If REC_TEST_JIDO.DelFlg = 1 Then Continue For
                If REC_TEST_JIDO.Syosetsu <> TC_TANGEN.Status Then Continue For

                ' For 国語 units only one side of the pair is stored. Gengo 後 units drop C_知技知技
                ' items, and other units drop C_知技漢字 and C_知技言葉 items, which is the same split
                ' Find applies when searching with -1 or 99.
                If TC_TANGEN.SubjectCd.ToString = clsCst.教科コード.国語.ToID Then
                    If TC_TANGEN.Gengo = clsCst.ペア区分.後 Then
                        If TC_KANTEN.KantenCd = C_知技知技 Then Continue For
                    Else
                        If TC_KANTEN.KantenCd = C_知技漢字 OrElse _
                            TC_KANTEN.KantenCd = C_知技言葉 Then Continue For
                    End If
                End If

                ' TokutenEx from JD_TEST is the weighted score. The summary and the copy store it
                ' rounded down to a whole number, so 12.8 becomes 12, while the copy's rate and
                ' grade below use the unrounded value.
                Dim TOKUTEN_EX As Decimal = REC_TEST_JIDO.TokutenEx

                ' Looks for the existing summary record for this unit and KantenCd with Nyujun -1.
                ' This overwrites _FindStructure, so SetTangenGoukei must not run while another
                ' search is between filling that structure and calling FindAll.
                Dim rec_JD_TANGEN_KANTEN As JD_TANGEN_KANTEN = Me.FindData(prmGaki, prmJD_BASE.JidoId, prmSubjectCd, prmTangenCd, TC_KANTEN.KantenCd)

                ' A found record gets this item's raw and weighted values added to its totals.
                ' Ketsu and the identifying fields keep the values set when the record was
                ' created.
                If String.IsNullOrEmpty(rec_JD_TANGEN_KANTEN.JidoId) = False Then
                    rec_JD_TANGEN_KANTEN.KantenGoukei = rec_JD_TANGEN_KANTEN.KantenGoukei + REC_TEST_JIDO.Tokuten
                    rec_JD_TANGEN_KANTEN.Haiten = rec_JD_TANGEN_KANTEN.Haiten + TC_KANTEN.Haiten
                    rec_JD_TANGEN_KANTEN.HyokaA = rec_JD_TANGEN_KANTEN.HyokaA + TC_KANTEN.HyokaA
                    rec_JD_TANGEN_KANTEN.HyokaB = rec_JD_TANGEN_KANTEN.HyokaB + TC_KANTEN.HyokaB
                    rec_JD_TANGEN_KANTEN.KantenGokeiEx = rec_JD_TANGEN_KANTEN.KantenGokeiEx + CDec(ComShare.clsUtil.ToRoundDown(CDbl(TOKUTEN_EX), 0))
                    ' HaitenEx adds Haiten scaled by OmomiRitsu as a percentage and rounded down,
                    ' so Haiten 10 with OmomiRitsu 150 gives 1500 / 100 = 15. HyokaAEx and
                    ' HyokaBEx are scaled the same way but keep their decimals, so HyokaA 7 gives
                    ' 10.5.
                    rec_JD_TANGEN_KANTEN.HaitenEx = rec_JD_TANGEN_KANTEN.HaitenEx + CDec(ComShare.clsUtil.ToRoundDown(CInt(TC_KANTEN.Haiten * TC_TANGEN.OmomiRitsu) / 100, 0))
                    rec_JD_TANGEN_KANTEN.HyokaAEx = rec_JD_TANGEN_KANTEN.HyokaAEx + CDec(CInt(TC_KANTEN.HyokaA * TC_TANGEN.OmomiRitsu) / 100)
                    rec_JD_TANGEN_KANTEN.HyokaBEx = rec_JD_TANGEN_KANTEN.HyokaBEx + CDec(CInt(TC_KANTEN.HyokaB * TC_TANGEN.OmomiRitsu) / 100)
                Else
                    ' This is the first usable item for this unit and KantenCd, so a summary
                    ' record is created from the JD_BASE row and this item, with the same
                    ' weighting as above, and appended to LIST.
                    rec_JD_TANGEN_KANTEN.TeacherId = prmJD_BASE.TeacherId
                    rec_JD_TANGEN_KANTEN.Nen = prmJD_BASE.Nen
                    rec_JD_TANGEN_KANTEN.ClassId = prmJD_BASE.ClassId
                    rec_JD_TANGEN_KANTEN.JidoId = prmJD_BASE.JidoId
                    rec_JD_TANGEN_KANTEN.Gaki = prmGaki
                    rec_JD_TANGEN_KANTEN.SubjectCd = prmSubjectCd
                    rec_JD_TANGEN_KANTEN.TangenCd = prmTangenCd
                    rec_JD_TANGEN_KANTEN.KantenCd = TC_KANTEN.KantenCd
                    rec_JD_TANGEN_KANTEN.KantenGoukei = REC_TEST_JIDO.Tokuten
                    rec_JD_TANGEN_KANTEN.Haiten = TC_KANTEN.Haiten
                    rec_JD_TANGEN_KANTEN.KantenGokeiEx = ComShare.clsUtil.ToRoundDown(CDbl(TOKUTEN_EX), 0)
                    rec_JD_TANGEN_KANTEN.HyokaA = TC_KANTEN.HyokaA
                    rec_JD_TANGEN_KANTEN.HyokaB = TC_KANTEN.HyokaB
                    rec_JD_TANGEN_KANTEN.HaitenEx = ComShare.clsUtil.ToRoundDown(CInt(TC_KANTEN.Haiten * TC_TANGEN.OmomiRitsu) / 100, 0)
                    rec_JD_TANGEN_KANTEN.HyokaAEx = CInt(TC_KANTEN.HyokaA * TC_TANGEN.OmomiRitsu) / 100
                    rec_JD_TANGEN_KANTEN.HyokaBEx = CInt(TC_KANTEN.HyokaB * TC_TANGEN.OmomiRitsu) / 100
                    rec_JD_TANGEN_KANTEN.Ketsu = REC_TEST_JIDO.Ketsu
                    LIST.Add(rec_JD_TANGEN_KANTEN)
                End If

                ' KantenRitu is the weighted percentage rounded down, or -1 when HaitenEx is 0. A
                ' running KantenGokeiEx of 13 over HaitenEx 15 gives 86.67, stored as 86. It is
                ' recomputed after every item, so it reflects the totals so far.
                If rec_JD_TANGEN_KANTEN.HaitenEx <> 0 Then
                    rec_JD_TANGEN_KANTEN.KantenRitu = ComShare.clsUtil.ToRoundDown(CDbl((rec_JD_TANGEN_KANTEN.KantenGokeiEx / rec_JD_TANGEN_KANTEN.HaitenEx) * 100), 0)
                Else
                    rec_JD_TANGEN_KANTEN.KantenRitu = -1
                End If

                ' The weighted total is compared with the weighted thresholds: at or above
                ' HyokaAEx gives A, at or above HyokaBEx gives B, and anything else gives C. For
                ' example, with thresholds 24 and 15, a total of 24 is A, 23 is B and 14 is C.
                If rec_JD_TANGEN_KANTEN.KantenGokeiEx >= rec_JD_TANGEN_KANTEN.HyokaAEx Then
                    rec_JD_TANGEN_KANTEN.KantenHyoka = "A"
                ElseIf rec_JD_TANGEN_KANTEN.KantenGokeiEx >= rec_JD_TANGEN_KANTEN.HyokaBEx Then
                    rec_JD_TANGEN_KANTEN.KantenHyoka = "B"
                Else
                    rec_JD_TANGEN_KANTEN.KantenHyoka = "C"
                End If

                'Level3に渡す為に生徒の情報を作成する
                Dim rec_JD_TANGEN_KANTEN2 As New JD_TANGEN_KANTEN

                ' The per-item copy holds only this item's values and takes Nyujun from the
                ' JD_TEST row. Searches that pass that Nyujun find it, while searches with Nyujun
                ' -1 do not.
                rec_JD_TANGEN_KANTEN2.TeacherId = prmJD_BASE.TeacherId
                rec_JD_TANGEN_KANTEN2.Nen = prmJD_BASE.Nen
                rec_JD_TANGEN_KANTEN2.ClassId = prmJD_BASE.ClassId
                rec_JD_TANGEN_KANTEN2.JidoId = prmJD_BASE.JidoId
                rec_JD_TANGEN_KANTEN2.Gaki = prmGaki
                rec_JD_TANGEN_KANTEN2.SubjectCd = prmSubjectCd
                rec_JD_TANGEN_KANTEN2.TangenCd = prmTangenCd
                rec_JD_TANGEN_KANTEN2.Nyujun = REC_TEST_JIDO.Nyujun
                rec_JD_TANGEN_KANTEN2.KantenCd = TC_KANTEN.KantenCd
                rec_JD_TANGEN_KANTEN2.KantenGoukei = REC_TEST_JIDO.Tokuten
                rec_JD_TANGEN_KANTEN2.Haiten = TC_KANTEN.Haiten
                rec_JD_TANGEN_KANTEN2.KantenGokeiEx = ComShare.clsUtil.ToRoundDown(CDbl(TOKUTEN_EX), 0)
                rec_JD_TANGEN_KANTEN2.HyokaA = TC_KANTEN.HyokaA
                rec_JD_TANGEN_KANTEN2.HyokaB = TC_KANTEN.HyokaB
                rec_JD_TANGEN_KANTEN2.HaitenEx = ComShare.clsUtil.ToRoundDown(CInt(TC_KANTEN.Haiten * TC_TANGEN.OmomiRitsu) / 100, 0)
                rec_JD_TANGEN_KANTEN2.HyokaAEx = CInt(TC_KANTEN.HyokaA * TC_TANGEN.OmomiRitsu) / 100
                rec_JD_TANGEN_KANTEN2.HyokaBEx = CInt(TC_KANTEN.HyokaB * TC_TANGEN.OmomiRitsu) / 100
                rec_JD_TANGEN_KANTEN2.Ketsu = REC_TEST_JIDO.Ketsu

                If rec_JD_TANGEN_KANTEN2.HaitenEx <> 0 Then
                    ' The copy's rate uses the unrounded TOKUTEN_EX, while its KantenGokeiEx holds
                    ' the rounded value. TOKUTEN_EX 7.9 over HaitenEx 10 gives a rate of 79 even
                    ' though KantenGokeiEx is 7.
                    rec_JD_TANGEN_KANTEN2.KantenRitu = ComShare.clsUtil.ToRoundDown(CDbl((TOKUTEN_EX / rec_JD_TANGEN_KANTEN2.HaitenEx) * 100), 0)
                Else
                    rec_JD_TANGEN_KANTEN2.KantenRitu = -1
                End If

                ' The copy's grade also compares the unrounded TOKUTEN_EX with the scaled
                ' thresholds. With HyokaAEx 7.5, a TOKUTEN_EX of 7.6 grades A even though the
                ' stored KantenGokeiEx is 7.
                If TOKUTEN_EX >= rec_JD_TANGEN_KANTEN2.HyokaAEx Then
                    rec_JD_TANGEN_KANTEN2.KantenHyoka = "A"
                ElseIf TOKUTEN_EX >= rec_JD_TANGEN_KANTEN2.HyokaBEx Then
                    rec_JD_TANGEN_KANTEN2.KantenHyoka = "B"
                Else
                    rec_JD_TANGEN_KANTEN2.KantenHyoka = "C"
                End If

                ' After the loop, LIST holds for each KantenCd one summary record plus one copy
                ' per item that passed the filters above.
                LIST.Add(rec_JD_TANGEN_KANTEN2)

            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Merges one externally built record into KEY. It creates a key when none exists for the
    ''' record's JidoId and SubjectCd, appends the record when the key has no matching record, or
    ''' otherwise merges it into the first match following the Ketsu rules below, and then
    ''' recomputes that record's rate and grade.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_TANGEN_KANTEN)

        '"KEY"を作成している

        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmDAT.TangenCd
        _FindStructure.KantenCd = prmDAT.KantenCd

        ' KeyFind uses prmDAT's JidoId and SubjectCd, so an empty JidoId or a SubjectCd of -1
        ' would match every key and the merge would go to the first key found.
        Dim FIND_KEY As List(Of JD_TANGEN_KANTEN_KEY) = KEY.FindAll(AddressOf KeyFind)

        ' With no key, a new key is created around a list holding prmDAT alone. This path skips
        ' the rate and grade step, so such a record keeps the KantenRitu and KantenHyoka it
        ' arrived with.
        If FIND_KEY.Count = 0 Then

            Dim LIST As New List(Of JD_TANGEN_KANTEN)
            LIST.Add(prmDAT)
            Dim rec As New JD_TANGEN_KANTEN_KEY

            rec.JidoId = prmDAT.JidoId
            rec.SubjectCd = prmDAT.SubjectCd
            rec.L_JD_TANGEN_KANTEN = LIST
            KEY.Add(rec)

        Else

            ' Only the first matching key and its first matching record take part in the merge.
            Dim LIST As List(Of JD_TANGEN_KANTEN) = FIND_KEY(0).L_JD_TANGEN_KANTEN.FindAll(AddressOf Find)

            ' No stored record matches, so prmDAT itself is appended and receives the rate and
            ' grade computed below.
            If LIST.Count = 0 Then
                FIND_KEY(0).L_JD_TANGEN_KANTEN.Add(prmDAT)
            Else

                ' Merge rules by Ketsu: if both are 0 the values add up. If the stored record has
                ' 1 and the new one has 0, the stored values and Ketsu are replaced. A new record
                ' with Ketsu 1 leaves the stored one unchanged.
                If LIST(0).Ketsu = 0 AndAlso prmDAT.Ketsu = 0 Then

                    LIST(0).KantenGoukei = LIST(0).KantenGoukei + prmDAT.KantenGoukei
                    LIST(0).Haiten = LIST(0).Haiten + prmDAT.Haiten
                    LIST(0).HyokaA = LIST(0).HyokaA + prmDAT.HyokaA
                    LIST(0).HyokaB = LIST(0).HyokaB + prmDAT.HyokaB
                    LIST(0).KantenGokeiEx = LIST(0).KantenGokeiEx + prmDAT.KantenGokeiEx
                    LIST(0).HaitenEx = LIST(0).HaitenEx + prmDAT.HaitenEx
                    LIST(0).HyokaAEx = LIST(0).HyokaAEx + prmDAT.HyokaAEx
                    LIST(0).HyokaBEx = LIST(0).HyokaBEx + prmDAT.HyokaBEx

                ElseIf LIST(0).Ketsu = 1 AndAlso prmDAT.Ketsu = 0 Then

                    LIST(0).KantenGoukei = prmDAT.KantenGoukei
                    LIST(0).Haiten = prmDAT.Haiten
                    LIST(0).HyokaA = prmDAT.HyokaA
                    LIST(0).HyokaB = prmDAT.HyokaB
                    LIST(0).KantenGokeiEx = prmDAT.KantenGokeiEx
                    LIST(0).HaitenEx = prmDAT.HaitenEx
                    LIST(0).HyokaAEx = prmDAT.HyokaAEx
                    LIST(0).HyokaBEx = prmDAT.HyokaBEx
                    LIST(0).Ketsu = prmDAT.Ketsu

                End If

                ' Reassigning the ByVal prmDAT makes the rate and grade below apply to the stored
                ' record. The caller's variable still refers to the record it passed in.
                prmDAT = LIST(0)

            End If

            'Ekisu8.5(成績判定)で生徒の評価を設定する為の処理
            If prmDAT.Ketsu = 0 Then

                ' Runs only when the resulting record has Ketsu 0. The rate is the weighted
                ' percentage rounded down, or -1 when HaitenEx is 0, as in SetTangenGoukei.
                If prmDAT.HaitenEx <> 0 Then
                    prmDAT.KantenRitu = ComShare.clsUtil.ToRoundDown(CDbl((prmDAT.KantenGokeiEx / prmDAT.HaitenEx) * 100), 0)
                Else
                    prmDAT.KantenRitu = -1
                End If

                ' The grade uses the same thresholds as in SetTangenGoukei, so a KantenGokeiEx of
                ' 20 with HyokaAEx 24 and HyokaBEx 15 gives B.
                If prmDAT.KantenGokeiEx >= prmDAT.HyokaAEx Then
                    prmDAT.KantenHyoka = "A"
                ElseIf prmDAT.KantenGokeiEx >= prmDAT.HyokaBEx Then
                    prmDAT.KantenHyoka = "B"
                Else
                    prmDAT.KantenHyoka = "C"
                End If

            End If

        End If

    End Sub

#Region "結果表示共通処理部分"

    ''' <summary>
    ''' Totals one JidoId for one Gaki across all subjects and units. It removes 国語 kanji and kotoba
    ''' records, held units, and P or V units not enabled in TC_SAIYO, then passes the rest to
    ''' DataTotal.
    ''' </summary>
    Public Function TotalGaki(ByVal prmJD_BASE As JD_BASE, ByVal prmGaki As Integer) As JD_RESULT

        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Me.FindList(prmGaki, prmJD_BASE.JidoId)

        ' The loop runs from the end so that RemoveAt does not shift records that are still to be
        ' visited.
        For LOOP1 As Integer = L_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            ' C_知技漢字 and C_知技言葉 records of 国語 are dropped before any unit lookup, whatever the
            ' unit's Gengo.
            If L_JD_TANGEN_KANTEN(LOOP1).SubjectCd.ToString = clsCst.教科コード.国語.ToID Then
                If L_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技漢字 OrElse _
                L_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技言葉 Then
                    L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                    Continue For
                End If
            End If

            ' TC_SAIYO and TC_TANGEN are looked up with the TeacherId and Nen of prmJD_BASE and
            ' the Gaki of each record, since a Gaki of 9 or -1 in the search can return several
            ' Gaki.
            Dim REC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(prmJD_BASE.TeacherId, prmJD_BASE.Nen, L_JD_TANGEN_KANTEN(LOOP1).Gaki, L_JD_TANGEN_KANTEN(LOOP1).SubjectCd)
            Dim REC_TANGEN As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(prmJD_BASE.TeacherId, _
                                                                             prmJD_BASE.Nen, _
                                                                             L_JD_TANGEN_KANTEN(LOOP1).Gaki, _
                                                                             L_JD_TANGEN_KANTEN(LOOP1).SubjectCd, _
                                                                             L_JD_TANGEN_KANTEN(LOOP1).TangenCd)

            ' Held units are removed first. P units are removed unless PHanFlg is 1 and V units
            ' unless VHanFlg is 1, and units of any other TangenKbn stay.
            If REC_TANGEN.HoryuFlg = 1 Then
                L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                If REC_SAIYO.PHanFlg <> 1 Then L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                If REC_SAIYO.VHanFlg <> 1 Then L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            End If

        Next

        ' An empty list returns a new JD_RESULT instead of going through DataTotal.
        If L_JD_TANGEN_KANTEN.Count = 0 Then
            Return New JD_RESULT
        Else
            Return Me.DataTotal(prmGaki, L_JD_TANGEN_KANTEN)
        End If

    End Function

    ''' <summary>
    ''' Totals one unit, or every unit when prmTC_TANGEN is Nothing, across the JidoIds of one class
    ''' or of all 自クラス classes of the same Nen. It removes self-made units and P or V units not
    ''' enabled in TC_SAIYO before DataTotal.
    ''' </summary>
    Public Function TotalClassTangen(ByVal prmCL_LIST As LIST_CL_INFO, _
                                     ByVal prmCL_INFO As CL_INFO, _
                                     ByVal prmGaki As Integer, _
                                     ByVal prmSubjectCd As Integer, _
                                     ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
                                     ByVal prmNen As Boolean) As JD_RESULT

        Dim TangenCd As String

        ' A given unit that is held, or that is a P or V unit not enabled for its Gaki and
        ' subject, ends the method early with an empty JD_RESULT.
        If prmTC_TANGEN IsNot Nothing Then
            Dim TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(prmCL_INFO.TeacherId, _
                                                                         prmCL_INFO.Nen, _
                                                                         prmGaki, _
                                                                         prmSubjectCd)

            If prmTC_TANGEN.HoryuFlg = 1 Then
                Return New JD_RESULT
            ElseIf prmTC_TANGEN.TangenKbn.ToString = clsCst.単元区分.P.ToID Then
                If TC_SAIYO.PHanFlg <> 1 Then
                    Return New JD_RESULT
                End If
            ElseIf prmTC_TANGEN.TangenKbn.ToString = clsCst.単元区分.V.ToID Then
                If TC_SAIYO.VHanFlg <> 1 Then
                    Return New JD_RESULT
                End If
            End If
        End If

        If prmTC_TANGEN IsNot Nothing Then
            TangenCd = prmTC_TANGEN.TangenCd
        Else
            ' Without a unit, 9999999999 is passed so that Find leaves the unit filter open and
            ' every unit of the subject is included.
            TangenCd = "9999999999"
        End If

        ' JidoId is left open, so records of every JidoId in KEY are returned and the class filter
        ' below narrows them.
        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Me.FindList(prmGaki, String.Empty, prmSubjectCd, TangenCd)

        For LOOP1 As Integer = L_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            Dim REC_TANGEN As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(prmCL_INFO.TeacherId, _
                                                                             prmCL_INFO.Nen, _
                                                                             L_JD_TANGEN_KANTEN(LOOP1).Gaki, _
                                                                             prmSubjectCd, _
                                                                             L_JD_TANGEN_KANTEN(LOOP1).TangenCd)
            Dim REC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(prmCL_INFO.TeacherId, _
                                                                          prmCL_INFO.Nen, _
                                                                          L_JD_TANGEN_KANTEN(LOOP1).Gaki, _
                                                                          prmSubjectCd)

            ' Records of units with JisakuFlg 1 are removed before any other check.
            If REC_TANGEN.JisakuFlg = 1 Then
                L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            Else

                ' Each removal is followed by Continue For, because the class checks below read
                ' L_JD_TANGEN_KANTEN(LOOP1), which after RemoveAt would be another record or out
                ' of range.
                If REC_SAIYO.PHanFlg <> 1 Then
                    If REC_TANGEN.TangenKbn.ToString = clsCst.単元区分.P.ToID Then
                        L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                        Continue For
                    End If
                End If

                If REC_SAIYO.VHanFlg <> 1 Then
                    If REC_TANGEN.TangenKbn.ToString = clsCst.単元区分.V.ToID Then
                        L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                        Continue For
                    End If
                End If

                ' When prmNen is False, a record must have the same ClassId as prmCL_INFO. When it
                ' is True, it must have the same Nen and belong to a class whose ClassKbn is 自クラス
                ' in prmCL_LIST.
                If prmNen = False Then
                    If L_JD_TANGEN_KANTEN(LOOP1).ClassId <> prmCL_INFO.ClassId Then
                        L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                    End If
                Else

                    If L_JD_TANGEN_KANTEN(LOOP1).Nen <> prmCL_INFO.Nen Then
                        L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                    Else
                        Dim rec As CL_INFO = prmCL_LIST.FindData(L_JD_TANGEN_KANTEN(LOOP1).ClassId)
                        If rec.ClassKbn.ToString <> clsCst.クラス区分.自クラス.ToID Then
                            L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                        End If
                    End If

                End If

            End If

        Next

        If L_JD_TANGEN_KANTEN.Count = 0 Then
            Return New JD_RESULT
        Else
            Return Me.DataTotal(prmGaki, L_JD_TANGEN_KANTEN)
        End If

    End Function

    ''' <summary>
    ''' Totals one JidoId, Gaki and subject, but returns an empty JD_RESULT when
    ''' L_TC_SENKA.CheckSubject rejects the subject for D_TC_INFO. Held units and P or V units not
    ''' enabled in TC_SAIYO are removed before DataTotal.
    ''' </summary>
    Public Function TotalSubject(ByVal prmCL As CL, _
                                 ByVal prmJidoId As String, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer) As JD_RESULT

        '仮にA選択表示＝いらないと仮定してこのまま
        If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = False Then
            Return New JD_RESULT
        End If

        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Me.FindList(prmGaki, prmJidoId, prmSubjectCd)

        For LOOP1 As Integer = L_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            ' TC_SAIYO and TC_TANGEN come from the prmCL.TCN lookups keyed by Gaki, subject and
            ' unit only, whereas TotalGaki passes the TeacherId and Nen of a JD_BASE row.
            Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(L_JD_TANGEN_KANTEN(LOOP1).Gaki, prmSubjectCd)

            Dim REC_TANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(L_JD_TANGEN_KANTEN(LOOP1).Gaki, _
                                                                                    prmSubjectCd, _
                                                                                    L_JD_TANGEN_KANTEN(LOOP1).TangenCd)

            If REC_TANGEN.HoryuFlg = 1 Then
                L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                If REC_SAIYO.PHanFlg <> 1 Then L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                If REC_SAIYO.VHanFlg <> 1 Then L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            End If

        Next

        If L_JD_TANGEN_KANTEN.Count = 0 Then
            Return New JD_RESULT
        Else
            Return Me.DataTotal(prmGaki, L_JD_TANGEN_KANTEN)
        End If

    End Function

    ''' <summary>
    ''' Like the overload above, but keeps only records whose TangenCd appears in prmL_TC_TANGEN and
    ''' applies no held or P or V filtering.
    ''' </summary>
    Public Function TotalSubject(ByVal prmCL As CL, _
                                 ByVal prmJidoId As String, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        '仮にA選択表示＝いらないと仮定してこのまま
        If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = False Then
            Return New JD_RESULT
        End If

        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Me.FindList(prmGaki, prmJidoId, prmSubjectCd)

        For LOOP1 As Integer = L_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            Dim find_flag As Boolean = False

            ' A linear scan of prmL_TC_TANGEN for each record, stopping at the first unit with the
            ' same TangenCd.
            For Each REC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN
                If L_JD_TANGEN_KANTEN(LOOP1).TangenCd = REC_TANGEN.TangenCd Then
                    find_flag = True
                    Exit For
                End If
            Next

            If find_flag = False Then
                L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            End If

        Next

        If L_JD_TANGEN_KANTEN.Count = 0 Then
            Return New JD_RESULT
        Else
            Return Me.DataTotal(prmGaki, L_JD_TANGEN_KANTEN)
        End If

    End Function

    ''' <summary>
    ''' Totals one JidoId, Gaki and subject with only the 国語 kanji and kotoba removal applied. An
    ''' empty list still goes to DataTotal, which then returns a record without totals.
    ''' </summary>
    Public Function TotalTangen(ByVal prmCL As CL, _
                                ByVal prmJidoId As String, _
                                ByVal prmGaki As Integer, _
                                ByVal prmSubjectCd As Integer) As JD_RESULT

        '仮にA選択表示＝いらないと仮定してこのまま
        If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = False Then
            Return New JD_RESULT
        End If

        Dim L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN) = Me.FindList(prmGaki, prmJidoId, prmSubjectCd)

        ' For 国語, C_知技漢字 and C_知技言葉 records are removed, leaving the C_知技知技 records of units
        ' without Gengo 後 and any other KantenCd values.
        If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then

            For LOOP1 As Integer = L_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1
                If (L_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技漢字 OrElse _
                    L_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技言葉) Then
                    L_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
                End If
            Next

        End If

        Return Me.DataTotal(prmGaki, L_JD_TANGEN_KANTEN)

    End Function

    ''' <summary>
    ''' Totals one kanten for one class, or for all 自クラス classes of a Nen, by walking every record
    ''' under every key directly instead of going through Find. Gaki -1 or 9 and subject -1 leave
    ''' those filters open, and MatchKanten decides the kanten.
    ''' </summary>
    Public Function TotalClassSubjetKanten(ByVal prmCL_LIST As LIST_CL_INFO, _
                                           ByVal prmCL_INFO As CL_INFO, _
                                           ByVal prmGaki As Integer, _
                                           ByVal prmSubjectCd As Integer, _
                                           ByVal prmKantenCd As Integer, _
                                           ByVal prmJisakuTangen As Boolean, _
                                           ByVal prmNen As Boolean) As JD_RESULT

        Dim LIST As New List(Of JD_TANGEN_KANTEN)

        For Each REC_KEY As JD_TANGEN_KANTEN_KEY In Me.KEY
            For Each REC As JD_TANGEN_KANTEN In REC_KEY.L_JD_TANGEN_KANTEN

                If prmNen = False Then
                    If REC.ClassId <> prmCL_INFO.ClassId Then Continue For
                Else
                    If REC.Nen <> prmCL_INFO.Nen Then Continue For

                    Dim rec2 As CL_INFO = prmCL_LIST.FindData(REC.ClassId)
                    If rec2.ClassKbn.ToString <> clsCst.クラス区分.自クラス.ToID Then Continue For
                End If

                ' The same open values as in Find: a prmGaki of -1 or 9 accepts every Gaki.
                If REC.Gaki <> prmGaki AndAlso prmGaki <> -1 AndAlso prmGaki <> 9 Then Continue For
                If REC.SubjectCd <> prmSubjectCd AndAlso prmSubjectCd <> -1 Then Continue For
                If ComShare.clsUtil.MatchKanten(prmKantenCd, REC.KantenCd) = False Then Continue For

                Dim TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(REC.TeacherId, REC.Nen, REC.Gaki, REC.SubjectCd)
                Dim TC_TANGEN As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(REC.TeacherId, REC.Nen, REC.Gaki, REC.SubjectCd, REC.TangenCd)

                ' P and V units count only when TC_SAIYO of the record's teacher, Nen, Gaki and
                ' subject enables them. Units of other TangenKbn values pass.
                If TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                    If TC_SAIYO.PHanFlg <> 1 Then Continue For
                ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                    If TC_SAIYO.VHanFlg <> 1 Then Continue For
                End If

                ' Self-made units are left out unless prmJisakuTangen is True.
                If prmJisakuTangen = False Then
                    If TC_TANGEN.JisakuFlg = 1 Then Continue For
                End If

                LIST.Add(REC)

            Next
        Next

        ' DataTotal receives prmGaki, so a value of 9 or 0 makes it read the Gaki 9 TC_SAIYOKANTEN
        ' row for every record.
        Return DataTotal(prmGaki, LIST)

    End Function

    ''' <summary>
    ''' Totals one kanten across all 自クラス classes, optionally limited to one Nen, Gaki and subject.
    ''' -1 leaves Nen or subject open, and -1 or 9 leaves Gaki open.
    ''' </summary>
    Public Function TotalNenSubjetKanten(ByVal prmL_CL_INFO As LIST_CL_INFO, _
                                         ByVal prmNen As Integer, _
                                         ByVal prmGaki As Integer, _
                                         ByVal prmSubjectCd As Integer, _
                                         ByVal prmKantenCd As Integer) As JD_RESULT

        Dim LIST As New List(Of JD_TANGEN_KANTEN)

        For Each REC_KEY As JD_TANGEN_KANTEN_KEY In Me.KEY
            For Each REC As JD_TANGEN_KANTEN In REC_KEY.L_JD_TANGEN_KANTEN

                ' Every record must belong to a class whose ClassKbn in prmL_CL_INFO is 自クラス. This
                ' check runs before the Nen filter.
                Dim LIST2 As CL_INFO = prmL_CL_INFO.FindData(REC.ClassId)
                If LIST2.ClassKbn.ToString <> clsCst.クラス区分.自クラス.ToID Then Continue For

                If REC.Nen <> prmNen AndAlso prmNen <> -1 Then Continue For
                If REC.Gaki <> prmGaki AndAlso prmGaki <> -1 AndAlso prmGaki <> 9 Then Continue For
                If REC.SubjectCd <> prmSubjectCd AndAlso prmSubjectCd <> -1 Then Continue For
                If ComShare.clsUtil.MatchKanten(prmKantenCd, REC.KantenCd) = False Then Continue For

                Dim TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(REC.TeacherId, REC.Nen, REC.Gaki, REC.SubjectCd)
                Dim TC_TANGEN As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(REC.TeacherId, REC.Nen, REC.Gaki, REC.SubjectCd, REC.TangenCd)

                ' A record is skipped when its unit is a P unit with PHanFlg not 1 or a V unit
                ' with VHanFlg not 1. Held and self-made units are not checked here.
                If (TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) AndAlso TC_SAIYO.PHanFlg <> 1) OrElse _
                   (TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) AndAlso TC_SAIYO.VHanFlg <> 1) Then
                    Continue For
                End If

                LIST.Add(REC)

            Next
        Next

        Return DataTotal(prmGaki, LIST)

    End Function

    ''' <summary>
    ''' Averages a subject over its units. A prmGaki of 0 reads the unit list for Gaki 9 and keeps
    ''' only units with SelectFlg 1 in L_TC_SENTAKU_TANGEN; the original prmGaki is passed on.
    ''' </summary>
    Public Function SubjectClassAverage(ByVal prmCL As CL, _
                                        ByVal prmGaki As Integer, _
                                        ByVal prmSubjectCd As Integer) As JD_RESULT

        Dim gaki As Integer = prmGaki
        ' Gaki 0 is mapped to 9 only for the PickupTangen call, and the overload below still
        ' receives 0.
        If gaki = 0 Then gaki = 9

        Dim LIST As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, gaki, prmSubjectCd)

        If prmGaki = 0 Then
            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, LIST(LOOP1).TangenCd)
                If rec.SelectFlg <> 1 Then
                    LIST.RemoveAt(LOOP1)
                End If
            Next
        End If

        Return SubjectClassAverage(prmCL, prmGaki, prmSubjectCd, LIST)

    End Function

    ''' <summary>
    ''' For each unit it takes a class result, adding up weighted scores, averages and weighted
    ''' Haiten of the units that had data. The weighted rate is computed from those sums, rounded
    ''' down to a whole number and to one decimal.
    ''' </summary>
    Public Function SubjectClassAverage(ByVal prmCL As CL, _
                                        ByVal prmGaki As Integer, _
                                        ByVal prmSubjectCd As Integer, _
                                        ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenAvg As Integer = 0
        Dim TokutenAvgEx As Integer = 0
        Dim HaitenSumEx As Integer = 0
        Dim Count As Integer = 0

        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN
            Dim rec_tangan As JD_RESULT

            If REC_TC_TANGEN.TangenKbn.ToString = clsCst.単元区分.K.ToID Then
                ' K units are averaged through prmCL.L_JD_TANGEN_KANTEN.classKokusanAverage, which
                ' reads L_JD_TOKUTEN_MINI, rather than through this instance's records.
                rec_tangan = prmCL.L_JD_TANGEN_KANTEN.classKokusanAverage(prmCL, prmSubjectCd, REC_TC_TANGEN.Gaki)
            Else
                rec_tangan = TangenClassAverage(prmCL, REC_TC_TANGEN.Gaki, prmSubjectCd, REC_TC_TANGEN.TangenCd)
            End If

            ' A TokutenAvgEx of -1 marks a unit with no data, and such units add nothing and are
            ' not counted.
            If rec_tangan.TokutenAvgEx <> -1 Then

                If REC_TC_TANGEN.TangenKbn.ToString = clsCst.単元区分.K.ToID Then
                    TokutenSum += rec_tangan.TokutenEx
                    TokutenAvg += rec_tangan.TokutenAvg
                    TokutenAvgEx += rec_tangan.TokutenAvgEx
                    HaitenSumEx += rec_tangan.HaitenEx
                Else
                    TokutenSum += rec_tangan.TokutenEx
                    TokutenAvg += rec_tangan.TokutenAvg
                    TokutenAvgEx += rec_tangan.TokutenAvgEx
                    HaitenSumEx += rec_tangan.HaitenEx
                End If

                Count += 1

            End If

        Next

        Dim rec As New JD_RESULT

        If Count <> 0 Then

            If HaitenSumEx = 0 Then
                rec.TotatuRitu = 0
                rec.TotatsuAvgDec = 0
            Else
                ' With TokutenSum 180 and HaitenSumEx 240, TotatuRitu is 75 and TotatsuAvgDec
                ' 75.0. A sum of 181 gives 75.41..., stored as 75 and 75.4.
                rec.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HaitenSumEx), 0)
                rec.TotatsuAvgDec = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HaitenSumEx), 1)
            End If

            rec.TotatsuAvg = rec.TotatuRitu
            rec.TokutenAvg = TokutenAvg
            rec.TokutenAvgEx = TokutenAvgEx

        End If

        Return rec

    End Function

    ''' <summary>
    ''' Totals one JidoId for one unit. It drops P or V units not enabled in TC_SAIYO when the unit
    ''' is the 9999999999 open value, marks the result Ketsu when every record of a specific unit is
    ''' Ketsu, and attaches the stored sentence when L_JD_SINDAN_TAN is loaded.
    ''' </summary>
    Public Function GetTangenInfo(ByVal prmCL As CL, _
                                  ByVal prmJidoId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmTangenCd As String) As JD_RESULT

        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd)

        ' Only for the 9999999999 open value are the records checked unit by unit, since they can
        ' come from several units. The lookups use prmGaki together with each record's TangenCd.
        If prmTangenCd = "9999999999" Then

            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1

                Dim TC_TANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, LIST(LOOP1).TangenCd)
                Dim TC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(TC_TANGEN.Gaki, prmSubjectCd)

                If TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                    If TC_SAIYO.PHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
                ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                    If TC_SAIYO.VHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
                End If

            Next

        End If

        Dim rec As JD_RESULT = DataTotal(prmGaki, LIST)

        ' For a specific unit with records, Ketsu is set to 1 only when every record has Ketsu 1.
        ' Records with Ketsu 1, 1 and 0 leave it unset.
        If prmTangenCd <> "9999999999" Then
            If LIST.Count > 0 Then
                Dim ketsu As Boolean = True

                For LOOP2 As Integer = 0 To LIST.Count - 1
                    If LIST(LOOP2).Ketsu <> 1 Then
                        ketsu = False
                        Exit For
                    End If
                Next

                If ketsu = True Then rec.Ketsu = 1
            End If
        End If

        'Ekisu8.5(成績判定)で生徒の判断文を設定する為の処理
        If prmCL.L_JD_SINDAN_TAN IsNot Nothing Then
            ' The stored sentence is looked up by prmJidoId and prmTangenCd. When the class
            ' averages call this with an empty JidoId, the lookup runs with that empty id.
            Dim rec_sindan As JD_SINDAN_TAN = prmCL.L_JD_SINDAN_TAN.FindData(prmJidoId, prmTangenCd)
            rec.Sindan = rec_sindan.Sindanbun
        End If

        Return rec

    End Function

    ''' <summary>
    ''' Totals one JidoId, Gaki and subject over the units in prmL_TC_TANGEN only, with no held or P
    ''' or V filtering.
    ''' </summary>
    Public Function GetTangenInfo(ByVal prmCL As CL, _
                                  ByVal prmJidoId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmJidoId, prmSubjectCd)

        RemoveOtherTangen(LIST, prmL_TC_TANGEN)

        Return DataTotal(prmGaki, LIST)

    End Function

    ''' <summary>
    ''' Returns the sentence for one JidoId and unit. A stored sentence is returned unless
    ''' prmLoadDefault is True or none exists. Otherwise, for units that are not self-made, the
    ''' sentence is built from the grade letters through the FX_SINDAN lookups; for self-made units
    ''' it is TangenNm followed by the ending for the unit's grade.
    ''' </summary>
    Public Function GetTangenSindanbun(ByVal prmCL As CL, _
                                       ByVal prmJidoId As String, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
                                       ByVal prmL_FX_SINDAN_ID As ComTangen.LIST_FX_SINDAN_TAN_ID, _
                                       ByVal prmL_FX_SINDAN_CO As ComTangen.LIST_FX_SINDAN_TAN_COMENT, _
                                       ByVal prmLoadDefault As Boolean) As String

        ' A stored record counts only when its JidoId is non-empty, which is how an empty FindData
        ' result is recognised.
        If prmLoadDefault = False Then
            Dim rec_sindan As JD_SINDAN_TAN = prmCL.L_JD_SINDAN_TAN.FindData(prmJidoId, prmTC_TANGEN.TangenCd)
            If String.IsNullOrEmpty(rec_sindan.JidoId) = False Then
                Return rec_sindan.Sindanbun
            End If
        End If

        Dim sindanbun As String = String.Empty
        Dim rec2 As JD_RESULT = Nothing
        Dim KantenBase As Integer

        If prmTC_TANGEN.JisakuFlg <> 1 Then

            Dim hyoka_k As String = String.Empty
            Dim hyoka_t As String = String.Empty

            ' hyoka_k joins the grades of the two base kanten in this order and skips a missing
            ' grade, so it can be empty, one letter or two letters such as "AB".
            For Each KantenBase In {ComShare.clsUtil.GetKanten(C_知技, 0), _
                                    ComShare.clsUtil.GetKanten(C_思判表, 0)}

                rec2 = prmCL.L_JD_TANGEN_KANTEN.GetKantenInfo(prmCL, prmJidoId, prmGaki, prmSubjectCd, prmTC_TANGEN.TangenCd, KantenBase)
                If String.IsNullOrEmpty(rec2.Hyoka) = False Then
                    hyoka_k = hyoka_k & rec2.Hyoka
                End If

            Next

            ' hyoka_t always gets three characters, one per kanten in this order, with "-" for a
            ' missing grade; for example "A-B".
            For Each TokukiKanten As Integer In {ComShare.clsUtil.GetKanten(0, C_粘り強さ), _
                                                 ComShare.clsUtil.GetKanten(0, C_自己調整), _
                                                 ComShare.clsUtil.GetKanten(0, C_その他)}

                rec2 = prmCL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmTC_TANGEN.TangenCd, TokukiKanten)
                If String.IsNullOrEmpty(rec2.Hyoka) = False Then
                    hyoka_t = hyoka_t & rec2.Hyoka
                Else
                    hyoka_t = hyoka_t & "-"
                End If

            Next

            ' With no base grades, nothing is looked up and sindanbun stays empty.
            If String.IsNullOrEmpty(hyoka_k) = False Then

                ' The pattern is keyed by the global G_Nendo, the unit and hyoka_k, and the
                ' comment text by G_Nendo and the pattern's SindanId.
                Dim id_rec As ComTangen.FX_SINDAN_TAN_ID = prmL_FX_SINDAN_ID.FindData(ComShare.GL.clsGlobal.G_Nendo, prmTC_TANGEN.TangenCd, hyoka_k)
                Dim LS_SINDAN_TAN As JD_SINDAN_TAN = prmCL.L_JD_SINDAN_TAN.FindData(prmJidoId, prmTC_TANGEN.TangenCd)
                ' The stored sentence is the starting value, and it is kept unless a pattern
                ' comment with a SindanId is found for hyoka_k.
                sindanbun = LS_SINDAN_TAN.Sindanbun

                If String.IsNullOrEmpty(id_rec.SindanId) = False Then
                    Dim comment_rec As ComTangen.FX_SINDAN_TAN_COMENT = prmL_FX_SINDAN_CO.FindData(ComShare.GL.clsGlobal.G_Nendo, id_rec.SindanId)
                    If String.IsNullOrEmpty(comment_rec.SindanId) = False Then
                        sindanbun = comment_rec.Sindanbun
                    End If
                End If

                ' FindTaido is keyed by unit and hyoka_t without G_Nendo. Its comment is appended
                ' to whatever sindanbun holds at this point.
                Dim reco As ComTangen.FX_SINDAN_TAN_ID = prmL_FX_SINDAN_ID.FindTaido(prmTC_TANGEN.TangenCd, hyoka_t)
                If String.IsNullOrEmpty(reco.SindanId) = False Then
                    Dim reco2 As ComTangen.FX_SINDAN_TAN_COMENT = prmL_FX_SINDAN_CO.FindData(ComShare.GL.clsGlobal.G_Nendo, reco.SindanId)
                    If String.IsNullOrEmpty(reco2.SindanId) = False Then
                        sindanbun = sindanbun & reco2.Sindanbun
                    End If
                End If

            End If

        Else

            ' Self-made units use the unit total from GetTangenInfo; a Tokuten of -1 leaves
            ' sindanbun empty.
            rec2 = prmCL.L_JD_TANGEN_KANTEN.GetTangenInfo(prmCL, prmJidoId, prmGaki, prmSubjectCd, prmTC_TANGEN.TangenCd)

            If rec2.Tokuten <> -1 Then
                Dim Sindan As ComTeacher.TC_SINDAN_BUNMATSU = prmCL.TCN.L_TC_SINDAN_BUNMATSU.FindData(prmSubjectCd, rec2.Hyoka)
                If String.IsNullOrEmpty(Sindan.Bunmatsu) = False Then
                    sindanbun = prmTC_TANGEN.TangenNm & Sindan.Bunmatsu
                End If
            End If

        End If

        Return sindanbun

    End Function

    ''' <summary>
    ''' Builds the same sentence as GetTangenSindanbun with prmLoadDefault True, except that it
    ''' never reads L_JD_SINDAN_TAN.
    ''' </summary>
    Public Function GetDefaultTangenSindanbun(ByVal prmCL As CL, _
                                              ByVal prmJidoId As String, _
                                              ByVal prmGaki As Integer, _
                                              ByVal prmSubjectCd As Integer, _
                                              ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, _
                                              ByVal prmL_FX_SINDAN_ID As ComTangen.LIST_FX_SINDAN_TAN_ID, _
                                              ByVal prmL_FX_SINDAN_CO As ComTangen.LIST_FX_SINDAN_TAN_COMENT) As String

        Dim sindanbun As String = String.Empty
        Dim rec2 As JD_RESULT = Nothing
        Dim KantenBase As Integer

        If prmTC_TANGEN.JisakuFlg <> 1 Then

            Dim hyoka_k As String = String.Empty
            Dim hyoka_t As String = String.Empty

            For Each KantenBase In {ComShare.clsUtil.GetKanten(C_知技, 0), _
                                    ComShare.clsUtil.GetKanten(C_思判表, 0)}

                rec2 = prmCL.L_JD_TANGEN_KANTEN.GetKantenInfo(prmCL, prmJidoId, prmGaki, prmSubjectCd, prmTC_TANGEN.TangenCd, KantenBase)
                If String.IsNullOrEmpty(rec2.Hyoka) = False Then
                    hyoka_k = hyoka_k & rec2.Hyoka
                End If

            Next

            For Each TokukiKanten As Integer In {ComShare.clsUtil.GetKanten(0, C_粘り強さ), _
                                                 ComShare.clsUtil.GetKanten(0, C_自己調整), _
                                                 ComShare.clsUtil.GetKanten(0, C_その他)}

                rec2 = prmCL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmTC_TANGEN.TangenCd, TokukiKanten)
                If String.IsNullOrEmpty(rec2.Hyoka) = False Then
                    hyoka_t = hyoka_t & rec2.Hyoka
                Else
                    hyoka_t = hyoka_t & "-"
                End If

            Next

            ' Unlike GetTangenSindanbun, sindanbun starts empty here, so a missing pattern comment
            ' gives just the appended FindTaido text or nothing.
            If String.IsNullOrEmpty(hyoka_k) = False Then

                Dim id_rec As ComTangen.FX_SINDAN_TAN_ID = prmL_FX_SINDAN_ID.FindData(ComShare.GL.clsGlobal.G_Nendo, prmTC_TANGEN.TangenCd, hyoka_k)

                If String.IsNullOrEmpty(id_rec.SindanId) = False Then
                    Dim comment_rec As ComTangen.FX_SINDAN_TAN_COMENT = prmL_FX_SINDAN_CO.FindData(ComShare.GL.clsGlobal.G_Nendo, id_rec.SindanId)
                    If String.IsNullOrEmpty(comment_rec.SindanId) = False Then
                        sindanbun = comment_rec.Sindanbun
                    End If
                End If

                Dim reco As ComTangen.FX_SINDAN_TAN_ID = prmL_FX_SINDAN_ID.FindTaido(prmTC_TANGEN.TangenCd, hyoka_t)
                If String.IsNullOrEmpty(reco.SindanId) = False Then
                    Dim reco2 As ComTangen.FX_SINDAN_TAN_COMENT = prmL_FX_SINDAN_CO.FindData(ComShare.GL.clsGlobal.G_Nendo, reco.SindanId)
                    If String.IsNullOrEmpty(reco2.SindanId) = False Then
                        sindanbun = sindanbun & reco2.Sindanbun
                    End If
                End If

            End If

        Else

            rec2 = prmCL.L_JD_TANGEN_KANTEN.GetTangenInfo(prmCL, prmJidoId, prmGaki, prmSubjectCd, prmTC_TANGEN.TangenCd)

            If rec2.Tokuten <> -1 Then
                Dim Sindan As ComTeacher.TC_SINDAN_BUNMATSU = prmCL.TCN.L_TC_SINDAN_BUNMATSU.FindData(prmSubjectCd, rec2.Hyoka)
                If String.IsNullOrEmpty(Sindan.Bunmatsu) = False Then
                    sindanbun = prmTC_TANGEN.TangenNm & Sindan.Bunmatsu
                End If
            End If

        End If


        Return sindanbun

    End Function

    ''' <summary>
    ''' Lists the prmCL.TCN units for prmGaki and prmSubjectCd and returns one total per unit
    ''' through the private PickupTangen.
    ''' </summary>
    Public Function PickupTangen(ByVal prmCL As CL, _
                                 ByVal prmJidoId As String, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer) As List(Of JD_RESULT)

        Dim LIST2 As New List(Of JD_RESULT)

        Dim LIST As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)

        Return PickupTangen(prmCL, prmJidoId, LIST)

    End Function

    ''' <summary>
    ''' Same as above but lists the units of the subject across all Gaki through the two-argument
    ''' PickupTangen of L_TC_TANGEN.
    ''' </summary>
    Public Function PickupTangen(ByVal prmCL As CL, _
                                 ByVal prmJidoId As String, _
                                 ByVal prmSubjectCd As Integer) As List(Of JD_RESULT)

        Dim LIST2 As New List(Of JD_RESULT)

        Dim LIST As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmSubjectCd)

        Return PickupTangen(prmCL, prmJidoId, LIST)

    End Function

    ''' <summary>
    ''' Class result for one unit: the average per JidoId is summed over the unit's kanten items,
    ''' and the totals over all JidoIds come from GetTangenInfo. 国語 kanji and kotoba items are
    ''' skipped.
    ''' </summary>
    Public Function TangenClassAverage(ByVal prmCL As CL, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmTangenCd As String) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim Average As Boolean = False

        Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim L_TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.PickupKanten(prmGaki, prmSubjectCd, prmTangenCd)

        For Each REC_TC_KANTEN As ComTeacher.TC_KANTEN In L_TC_KANTEN

            ' With the 9999999999 open value, each item's own unit is checked and items of P or V
            ' units not enabled for prmGaki are skipped.
            If prmTangenCd = "9999999999" Then
                Dim rec_tangan As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, REC_TC_KANTEN.TangenCd)
                If rec_tangan.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                    If REC_SAIYO.PHanFlg <> 1 Then Continue For
                ElseIf rec_tangan.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                    If REC_SAIYO.VHanFlg <> 1 Then Continue For
                End If
            End If

            If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
                If (REC_TC_KANTEN.KantenCd = C_知技漢字 OrElse _
                    REC_TC_KANTEN.KantenCd = C_知技言葉) Then Continue For
            End If

            Dim rec As JD_RESULT = TangenKantenClassAverage(prmCL, prmGaki, prmSubjectCd, prmTangenCd, REC_TC_KANTEN.KantenCd)

            If rec.TokutenAvgEx <> -1 Then
                TokutenSum += rec.TokutenAvg
                TokutenSumEx += rec.TokutenAvgEx
                Average = True
            End If

        Next

        ' GetTangenInfo is called with an empty JidoId, so its totals cover every JidoId. Its
        ' averages are replaced only when at least one kanten had data.
        Dim rec2 As JD_RESULT = GetTangenInfo(prmCL, String.Empty, prmGaki, prmSubjectCd, prmTangenCd)

        rec2.TotatsuAvg = rec2.TotatuRitu

        If Average = True Then
            rec2.TokutenAvg = TokutenSum
            rec2.TokutenAvgEx = TokutenSumEx
        End If

        Return rec2

    End Function

    ''' <summary>
    ''' Class result for a set of units. The per-kanten averages are summed over all units, and the
    ''' totals come from one DataTotal over the records of every unit and JidoId, with 国語 kanji and
    ''' kotoba removed.
    ''' </summary>
    Public Function TangenClassAverage(ByVal prmCL As CL, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim Average As Boolean = False

        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN
            Dim TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.PickupKanten(prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd)

            For Each REC_TC_KANTEN As ComTeacher.TC_KANTEN In TC_KANTEN

                If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
                    If (REC_TC_KANTEN.KantenCd = C_知技漢字 OrElse _
                        REC_TC_KANTEN.KantenCd = C_知技言葉) Then Continue For
                End If

                Dim rec As JD_RESULT = TangenKantenClassAverage(prmCL, prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, REC_TC_KANTEN.KantenCd)

                If rec.TokutenAvgEx <> -1 Then
                    TokutenSum += rec.TokutenAvg
                    TokutenSumEx += rec.TokutenAvgEx
                    Average = True
                End If

            Next

        Next

        Dim LIST As New List(Of JD_TANGEN_KANTEN)

        ' Gathers the records of every listed unit across all JidoIds. With KantenCd -1, Find
        ' applies the 国語 pairing per unit.
        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN
            Dim LIST_REC As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, String.Empty, prmSubjectCd, REC_TC_TANGEN.TangenCd)

            For LOOP2 As Integer = 0 To LIST_REC.Count - 1
                LIST.Add(LIST_REC(LOOP2))
            Next

        Next

        If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(LOOP1).KantenCd = C_知技漢字 OrElse _
                    LIST(LOOP1).KantenCd = C_知技言葉 Then LIST.RemoveAt(LOOP1)
            Next
        End If

        If LIST.Count = 0 Then
            Return New JD_RESULT
        Else

            Dim rec2 As JD_RESULT = DataTotal(prmGaki, LIST)

            ' The averages and TotatsuAvg are set only when some kanten had data; otherwise the
            ' DataTotal result is returned as it is.
            If Average = True Then
                rec2.TokutenAvg = TokutenSum
                rec2.TokutenAvgEx = TokutenSumEx
                rec2.TotatsuAvg = rec2.TotatuRitu
            End If

            Return rec2

        End If

    End Function

    '観点・得点・得点補正からの呼出しにも使用している
    Public Function TangenKantenClassAverage(ByVal prmCL As CL, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmTangenCd As String, _
                                             ByVal prmKantenCd As Integer) As JD_RESULT

        ' Class result for one unit and kanten across all JidoIds: DataTotal gives the totals, and
        ' the averages divide them by the number of JidoIds with at least one non-Ketsu record.
        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmSubjectCd, prmTangenCd, prmKantenCd)

        If LIST.Count = 0 Then Return New JD_RESULT

        ' CountJido ignores Ketsu records, so a JidoId counts only if it has at least one record
        ' without Ketsu.
        Dim JidoCount As Integer = CountJido(LIST)

        If JidoCount = 0 Then Return New JD_RESULT

        Dim rec As JD_RESULT = Me.DataTotal(prmGaki, LIST)

        ' Averages are rounded by ToHalfAdjust to whole numbers, so a total of 47 over 3 JidoIds
        ' gives 15.67, stored as 16.
        rec.TokutenAvg = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
        rec.TokutenAvgEx = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
        rec.TotatsuAvg = rec.TotatuRitu

        Return rec

    End Function

    Public Function TangenKantenClassKokusanAverage(ByVal prmCL As CL, _
                                            ByVal prmSubjectCd As Integer, _
                                            ByVal prmGaki As Integer, _
                                            ByVal kantenCd As Integer) As JD_RESULT

        ' Checks the TC_TANGEN_MINI units for G_Nen and prmGaki, and on the first TC_KANTEN_MINI
        ' item with kantenCd returns L_JD_TOKUTEN_MINI.GakiKantenClassAverage. The average itself
        ' is read with the global G_Gaki and G_SubjectCd, and with no matching item an empty
        ' JD_RESULT is returned.
        Dim ObjectList As List(Of ComTeacher.TC_TANGEN_MINI) = prmCL.TC.L_TC_TANGEN_MINI.FindList(ComShare.GL.clsGlobal.G_Nen, prmGaki, 1, prmSubjectCd)
        Dim Average As JD_RESULT = Nothing
        Dim Sum As Integer = 0
        Dim Average2 As Integer = 0
        Dim value = False
        For Each Obj As ComTeacher.TC_TANGEN_MINI In ObjectList
            Dim tangenkantenList As List(Of ComTeacher.TC_KANTEN_MINI) = prmCL.TC.L_TC_KANTEN_MINI.FindList(1, Obj.TangenCd)
            If tangenkantenList.Count = 0 Then
                Continue For
            End If
            For Each Kantenobj As ComTeacher.TC_KANTEN_MINI In tangenkantenList.FindAll(Function(x) x.KantenCd = kantenCd)
                Average = prmCL.L_JD_TOKUTEN_MINI.GakiKantenClassAverage(ComShare.GL.clsGlobal.G_Gaki, 1, ComShare.GL.clsGlobal.G_SubjectCd, kantenCd)
                value = True
                Exit For
            Next

        Next

        If value = True Then
            Return Average
        Else
            Return New JD_RESULT
        End If

    End Function

    Public Function TangenClassKokusanAverage(ByVal prmCL As CL, _
                                            ByVal prmSubjectCd As Integer, _
                                            ByVal prmGaki As Integer, _
                                            ByVal kantenCd As Integer) As JD_RESULT


        ' Same check as TangenKantenClassKokusanAverage, but the average is read with prmGaki and
        ' the global G_Chapter.
        Dim ObjectList As List(Of ComTeacher.TC_TANGEN_MINI) = prmCL.TC.L_TC_TANGEN_MINI.FindList(ComShare.GL.clsGlobal.G_Nen, prmGaki, 1, prmSubjectCd)
        Dim Average As JD_RESULT = Nothing
        Dim Sum As Integer = 0
        Dim Average2 As Integer = 0
        Dim value = False
        For Each Obj As ComTeacher.TC_TANGEN_MINI In ObjectList
            Dim tangenkantenList As List(Of ComTeacher.TC_KANTEN_MINI) = prmCL.TC.L_TC_KANTEN_MINI.FindList(1, Obj.TangenCd)
            If tangenkantenList.Count = 0 Then
                Continue For
            End If
            For Each Kantenobj As ComTeacher.TC_KANTEN_MINI In tangenkantenList.FindAll(Function(x) x.KantenCd = kantenCd)
                Average = prmCL.L_JD_TOKUTEN_MINI.GakiKantenClassAverage(prmGaki, 1, ComShare.GL.clsGlobal.G_Chapter, kantenCd)
                value = True
                Exit For
            Next

        Next

        If value = True Then
            Return Average
        Else
            Return New JD_RESULT
        End If

    End Function

    ''' <summary>
    ''' Returns the subject average for prmGaki straight from L_JD_TOKUTEN_MINI.GakiClassAverage; it
    ''' reads none of this instance's records.
    ''' </summary>
    Public Function classKokusanAverage(ByVal prmCL As CL, _
                                        ByVal prmSubjectCd As Integer, _
                                       ByVal prmGaki As Integer) As JD_RESULT


        Dim Average As JD_RESULT = prmCL.L_JD_TOKUTEN_MINI.GakiClassAverage(prmGaki, 1, prmSubjectCd)

        Return Average
    End Function

    '観点・得点・得点補正からの呼出しにも使用している
    Public Function TangenKantenClassAverage(ByVal prmCL As CL, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmTangenCd As String, _
                                             ByVal prmNyujun As Integer, _
                                             ByVal prmKantenCd As Integer) As JD_RESULT

        ' A TangenCd starting with 31 ignores prmNyujun and searches with -1. TangenCd must be at
        ' least two characters long, as Substring(0, 2) throws otherwise.
        If prmTangenCd.Substring(0, 2) = "31" Then prmNyujun = -1

        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmSubjectCd, prmTangenCd, prmNyujun, prmKantenCd)

        If LIST.Count = 0 Then Return New JD_RESULT

        Dim JidoCount As Integer = CountJido(LIST)

        If JidoCount = 0 Then Return New JD_RESULT

        Dim rec As JD_RESULT = Me.DataTotal(prmGaki, LIST)

        rec.TokutenAvg = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
        rec.TokutenAvgEx = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
        rec.TotatsuAvg = rec.TotatuRitu

        Return rec

    End Function

    ''' <summary>
    ''' Like the class-wide overload, but first limits the records to one class, either by ClassId
    ''' or, for selection classes, by the JidoIds listed for that class in prmCL.L_JD_BASE.
    ''' </summary>
    Public Function TangenKantenClassAverage(ByVal prmCL As CL, _
                                             ByVal prmClassId As String, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmTangenCd As String, _
                                             ByVal prmKantenCd As Integer) As JD_RESULT

        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmSubjectCd, prmTangenCd, prmKantenCd)

        ' Unless the global G_ClassKbn is 選択クラス, records are kept by their own ClassId.
        If GL.clsGlobal.G_ClassKbn.ToString <> clsCst.クラス区分.選択クラス.ToID Then

            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(LOOP1).ClassId <> prmClassId Then LIST.RemoveAt(LOOP1)
            Next

        Else

            ' For 選択クラス the records' ClassId is not used. A record is kept when its JidoId appears
            ' among the JD_BASE rows returned for prmClassId.
            Dim L_CL_BASE As List(Of JD_BASE) = prmCL.L_JD_BASE.FindList(prmClassId)
            Dim list2 As New List(Of String)

            For Each REC_BASE As JD_BASE In L_CL_BASE
                list2.Add(REC_BASE.JidoId)
            Next

            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                If list2.Contains(LIST(LOOP1).JidoId) = False Then LIST.RemoveAt(LOOP1)
            Next

        End If

        If LIST.Count = 0 Then Return New JD_RESULT

        Dim JidoCount As Integer = CountJido(LIST)

        If JidoCount = 0 Then Return New JD_RESULT

        Dim rec As JD_RESULT = Me.DataTotal(prmGaki, LIST)

        rec.TokutenAvg = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
        rec.TokutenAvgEx = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
        rec.TotatsuAvg = rec.TotatuRitu

        Return rec

    End Function

    ''' <summary>
    ''' Same class filtering as the previous overload, with an exact Nyujun so that one test item's
    ''' per-item copies are averaged.
    ''' </summary>
    Public Function TangenKantenClassAverage(ByVal prmCL As CL, _
                                             ByVal prmClassId As String, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmTangenCd As String, _
                                             ByVal prmNyujun As Integer, _
                                             ByVal prmKantenCd As Integer) As JD_RESULT

        Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmSubjectCd, prmTangenCd, prmNyujun, prmKantenCd)

        If GL.clsGlobal.G_ClassKbn.ToString <> clsCst.クラス区分.選択クラス.ToID Then

            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                If LIST(LOOP1).ClassId <> prmClassId Then LIST.RemoveAt(LOOP1)
            Next

        Else

            Dim L_CL_BASE As List(Of JD_BASE) = prmCL.L_JD_BASE.FindList(prmClassId)
            Dim list2 As New List(Of String)

            For Each REC_BASE As JD_BASE In L_CL_BASE
                list2.Add(REC_BASE.JidoId)
            Next

            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                If list2.Contains(LIST(LOOP1).JidoId) = False Then LIST.RemoveAt(LOOP1)
            Next

        End If

        If LIST.Count = 0 Then Return New JD_RESULT

        Dim JidoCount As Integer = CountJido(LIST)

        If JidoCount = 0 Then Return New JD_RESULT

        Dim rec As JD_RESULT = Me.DataTotal(prmGaki, LIST)

        rec.TokutenAvg = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
        rec.TokutenAvgEx = ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
        rec.TotatsuAvg = rec.TotatuRitu

        Return rec

    End Function

    ''' <summary>
    ''' Sums per-unit averages of one kanten over the listed units and leaves the other fields
    ''' empty. Units without records or without a non-Ketsu JidoId add nothing.
    ''' </summary>
    Public Function TangenKantenClassAverage(ByVal prmCL As CL, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN), _
                                             ByVal prmKantenCd As Integer) As JD_RESULT

        Dim LIST As New List(Of JD_TANGEN_KANTEN)
        Dim Average As New JD_RESULT
        Average.TokutenAvg = 0
        Average.TokutenAvgEx = 0
        Dim find_blank As Boolean = False

        'AllKantenのメソッドを丸写ししたので無駄がある
        For Each REC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN

            Dim LIST_REC As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmSubjectCd, REC_TANGEN.TangenCd, prmKantenCd)

            If LIST_REC.Count = 0 Then Continue For

            Dim JidoCount As Integer = CountJido(LIST_REC)

            If JidoCount = 0 Then Continue For

            Dim rec As JD_RESULT = Me.DataTotal(prmGaki, LIST_REC)

            ' Each unit's average is rounded before it is added, so unit averages of 15.6 and 12.4
            ' add up to 16 + 12 = 28.
            Average.TokutenAvg = Average.TokutenAvg + ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
            Average.TokutenAvgEx = Average.TokutenAvgEx + ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
            find_blank = True

        Next

        ' Returns an empty JD_RESULT when no unit contributed, instead of Average with its zero
        ' sums.
        If find_blank = False Then Return New JD_RESULT

        Return Average

    End Function

    ''' <summary>
    ''' Per-kanten results for one JidoId and unit. The TestCd of TC_SAIYO selects the sentences,
    ''' and the optional KantenKanitai entry comes first in the list.
    ''' </summary>
    Public Function PickupKanten(ByVal prmCL As CL, _
                                 ByVal prmJidoId As String, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByVal prmTangenCd As String, _
                                 ByVal prmKanitai As Boolean) As List(Of JD_RESULT)

        Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
        Dim L_JD_RESULT As New List(Of JD_RESULT)

        If prmKanitai = True Then L_JD_RESULT.Add(KantenKanitai(prmCL, REC_SAIYO.TestCd, prmJidoId, prmGaki, prmSubjectCd, prmTangenCd, False))

        Dim KantenList() As Integer

        ' 国語 gets one more kanten code in the list than other subjects. AddKantenData adds one
        ' JD_RESULT per code in this order.
        If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
            KantenList = {1, 2, 3, 4}
        Else
            KantenList = {1, 2, 3}
        End If

        AddKantenData(prmCL, REC_SAIYO.TestCd, prmJidoId, prmGaki, prmSubjectCd, prmTangenCd, KantenList, False, L_JD_RESULT)

        Return L_JD_RESULT

    End Function

    ''' <summary>
    ''' Result for one JidoId, unit and kanten. It returns an empty JD_RESULT when no item of the
    ''' unit matches the kanten, returns early on an empty or Ketsu record, and otherwise totals the
    ''' matching records with ExistKanten set.
    ''' </summary>
    Public Function GetKantenInfo(ByVal prmCL As CL, _
                                  ByVal prmJidoId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmTangenCd As String, _
                                  ByVal prmKantenCd As Integer) As JD_RESULT

        Dim L_TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.PickupKanten(prmGaki, prmSubjectCd, prmTangenCd)
        Dim existKanten As Boolean = False

        For Each REC_TC_KANTEN As ComTeacher.TC_KANTEN In L_TC_KANTEN
            If ComShare.clsUtil.MatchKanten(prmKantenCd, REC_TC_KANTEN.KantenCd) = True Then
                existKanten = True
                Exit For
            End If
        Next

        ' This early return leaves ExistKanten as a new JD_RESULT has it, which callers use to
        ' tell an absent kanten from a zero score.
        If existKanten = False Then Return New JD_RESULT

        Dim L_JD_TANGEN_KANTEN As New List(Of JD_TANGEN_KANTEN)

        For Each REC As JD_TANGEN_KANTEN In Me.FindList(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, prmKantenCd)

            ' An empty JidoId on a record stops the scan at once, returning a result that only
            ' marks the kanten as present.
            If String.IsNullOrEmpty(REC.JidoId) = True Then
                Dim RES As New JD_RESULT
                RES.ExistKanten = True
                Return RES
            End If

            ' A single Ketsu record makes the whole result Ketsu, with no totals.
            If REC.Ketsu = 1 Then
                Dim RES As New JD_RESULT
                RES.ExistKanten = True
                RES.Ketsu = 1
                Return RES
            End If

            L_JD_TANGEN_KANTEN.Add(REC)

        Next

        Dim REC_DATA As JD_RESULT = DataTotal(prmGaki, L_JD_TANGEN_KANTEN)

        REC_DATA.ExistKanten = True

        Return REC_DATA

    End Function

    ''' <summary>
    ''' Totals one kanten for one JidoId over the listed units. For 国語 it skips units on the unused
    ''' side of the Gengo pairing.
    ''' </summary>
    Public Function GetKantenInfo(ByVal prmCL As CL, _
                                  ByVal prmJidoId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN), _
                                  ByVal prmKantenCd As Integer) As JD_RESULT

        Dim L_JD_TANGEN_KANTEN As New List(Of JD_TANGEN_KANTEN)

        For Each REC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN

            If prmSubjectCd.ToString = clsCst.教科コード.国語.ToID Then
                ' For 国語, units with Gengo 後 are skipped for the C_知技 kanten, and units with Gengo
                ' 0 are skipped for the C_漢字 and C_言葉 kanten.
                If prmKantenCd = ComShare.clsUtil.GetKanten(0, C_知技) AndAlso REC_TANGEN.Gengo = clsCst.ペア区分.後 Then
                    Continue For
                ElseIf (prmKantenCd = ComShare.clsUtil.GetKanten(0, C_漢字) OrElse _
                        prmKantenCd = ComShare.clsUtil.GetKanten(0, C_言葉)) AndAlso REC_TANGEN.Gengo = 0 Then
                    Continue For
                End If
            End If

            For Each REC_JD_TANGEN_KANTEN As JD_TANGEN_KANTEN In Me.FindList(prmGaki, prmJidoId, prmSubjectCd, REC_TANGEN.TangenCd, prmKantenCd)
                L_JD_TANGEN_KANTEN.Add(REC_JD_TANGEN_KANTEN)
            Next

        Next

        Dim rec As JD_RESULT = DataTotal(prmGaki, L_JD_TANGEN_KANTEN)

        Return rec

    End Function

    'グラフ表示
    Public Function PickupKanten(ByVal prmCL As CL, _
                                             ByVal prmJidoId As String, _
                                             ByVal prmGaki As Integer, _
                                             ByVal prmSubjectCd As Integer, _
                                             ByVal prmAllKanten As Boolean, _
                                             ByVal prmKanitai As Boolean, _
                                             ByVal prmKanjiKotoba As Boolean, _
                                             ByVal prmRaderChart As Boolean, _
                                             ByVal prmUseChartSort As Boolean, _
                                             ByVal prmSentakuTangen As Boolean) As List(Of JD_RESULT)

        ' Builds the chart entries for one JidoId and subject: an optional all-kanten total, an
        ' optional KantenKanitai entry, then one entry per kanten from AddKantenData. The kanten
        ' list comes from the radar-chart settings in L_TC_FNC when prmRaderChart is set.
        Dim SindanId As String = String.Empty

        ' For Gaki 9 and 0, SindanId is built only when the Gaki 1 TC_SAIYO has a TestCd: Nen
        ' followed by SubjectCd, with a leading 0 for Gaki 0, so Nen 2 and SubjectCd 3 give "23"
        ' or "023". Other Gaki use their own TestCd.
        Select Case prmGaki
            Case 9, 0
                Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(1, prmSubjectCd)
                If String.IsNullOrEmpty(REC_SAIYO.TestCd) = False Then
                    If prmGaki = 9 Then
                        SindanId = prmCL.D_CL_INFO.Nen & prmSubjectCd.ToString
                    Else
                        SindanId = "0" & prmCL.D_CL_INFO.Nen & prmSubjectCd.ToString
                    End If
                End If
            Case Else
                Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)
                SindanId = REC_SAIYO.TestCd
        End Select

        ' This switch to Gaki 9 happens after SindanId is chosen, so the sentence key still
        ' follows the Gaki the caller passed.
        If prmSentakuTangen = True Then
            prmGaki = 9
        End If

        Dim L_JD_RESULT As New List(Of JD_RESULT)

        ' The all-kanten total is marked with KantenCd 99. It is empty when CheckSubject rejects
        ' the subject.
        If prmAllKanten = True Then

            Dim REC_DATA As JD_RESULT

            If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = True Then

                Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(prmGaki, prmJidoId, prmSubjectCd)

                If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then

                    For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                        If (LIST(LOOP1).KantenCd = C_知技漢字 OrElse _
                            LIST(LOOP1).KantenCd = C_知技言葉) Then LIST.RemoveAt(LOOP1)
                    Next

                End If

                ' Held units, and P or V units not enabled for each record's Gaki, are removed
                ' before totalling.
                For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1

                    Dim TC_TANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(LIST(LOOP1).Gaki, _
                                                                                           prmSubjectCd, _
                                                                                           LIST(LOOP1).TangenCd)
                    Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(LIST(LOOP1).Gaki, prmSubjectCd)

                    If TC_TANGEN.HoryuFlg = 1 Then
                        LIST.RemoveAt(LOOP1)
                    ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                        If REC_SAIYO.PHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
                    ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                        If REC_SAIYO.VHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
                    End If

                Next

                If prmSentakuTangen = True Then
                    For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                        Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, LIST(LOOP1).TangenCd)
                        If rec.SelectFlg <> 1 Then LIST.RemoveAt(LOOP1)
                    Next
                End If

                REC_DATA = DataTotal(prmGaki, LIST)

                REC_DATA.KantenCd = 99
                REC_DATA.ExistKanten = True

                ' A sentence is attached only when the total has a grade and a SindanId was found,
                ' using kanten 99 and that grade.
                If String.IsNullOrEmpty(REC_DATA.Hyoka) = False AndAlso String.IsNullOrEmpty(SindanId) = False Then
                    Dim rec_sindan As ComTeacher.TC_SINDAN_KAN = prmCL.TCN.L_TC_SINDAN_KAN.FindData(SindanId, prmSubjectCd, 99, REC_DATA.Hyoka)
                    REC_DATA.Sindan = rec_sindan.Sindanbun
                End If

            Else

                REC_DATA = New JD_RESULT

            End If

            L_JD_RESULT.Add(REC_DATA)

        End If

        ' The KantenKanitai entry receives SindanId as its test code and String.Empty as the unit,
        ' which selects the subject-wide GetHyokaValue.
        If prmKanitai = True Then L_JD_RESULT.Add(KantenKanitai(prmCL, SindanId, prmJidoId, prmGaki, prmSubjectCd, String.Empty, prmSentakuTangen))

        Dim KantenList() As Integer

        ' With prmUseChartSort the display order comes from GetRaderChartDisplay. Without it, the
        ' default list is filtered by CheckRaderChartDisp and keeps its order.
        If prmRaderChart Then

            Dim REC_TC_FNC As ComTeacher.TC_FNC = prmCL.TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)
            '順番付き判断文を使用している場合
            If prmUseChartSort Then

                KantenList = REC_TC_FNC.GetRaderChartDisplay(prmSubjectCd, Not prmKanjiKotoba)

            Else

                If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
                    If prmKanjiKotoba Then
                        KantenList = {1, 2, 3, 5, 6} '次期的にはPer項目も入れる
                    Else
                        KantenList = {1, 2, 3, 4}
                    End If
                Else
                    KantenList = {1, 2, 3}
                End If

                Dim al As New List(Of Integer)

                For Each Kanten As Integer In KantenList
                    Dim ret As Boolean = REC_TC_FNC.CheckRaderChartDisp(prmSubjectCd, Not prmKanjiKotoba, Kanten)
                    If ret = True Then al.Add(Kanten)
                Next

                KantenList = al.ToArray

            End If

        Else

            If prmSubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
                If prmKanjiKotoba Then
                    KantenList = {1, 2, 3, 5, 6} '次期的にはPer項目も入れる
                Else
                    KantenList = {1, 2, 3, 4}
                End If
            Else
                KantenList = {1, 2, 3}
            End If

        End If

        ' String.Empty as the unit makes AddKantenData search across all units of the subject.
        AddKantenData(prmCL, SindanId, prmJidoId, prmGaki, prmSubjectCd, String.Empty, KantenList, prmSentakuTangen, L_JD_RESULT)

        Return L_JD_RESULT

    End Function

    '単元・観点・得点からの呼出しにも使用している
    Public Function PickupKanten(ByVal prmCL As CL, _
                                 ByVal prmJido As Object, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByVal prmKantenCd As Integer, _
                                 ByVal prmSentakuTangen As Boolean) As JD_RESULT

        ' Result for one kanten of one JidoId across all units of the subject. prmCL may be
        ' Nothing only when prmSentakuTangen is False, since the selection filter reads prmCL.TCN.
        If prmCL IsNot Nothing Then
            If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = False Then
                Return New JD_RESULT
            End If
        End If

        Dim TeacherId As String = String.Empty
        Dim Nen As Integer = -1
        Dim JidoId As String = String.Empty

        ' prmJido may be a JD_BASE, which supplies TeacherId, Nen and JidoId, or a String JidoId,
        ' in which case TeacherId stays empty and Nen -1 for the lookups below. Any other type
        ' makes DirectCast throw.
        If TypeOf prmJido Is JD_BASE Then
            Dim rec As JD_BASE = DirectCast(prmJido, JD_BASE)
            TeacherId = rec.TeacherId
            Nen = rec.Nen
            JidoId = rec.JidoId
        Else
            JidoId = DirectCast(prmJido, String)
        End If

        Dim Gaki = prmGaki
        ' For selected units the search uses Gaki -1, which Find treats as any Gaki.
        If prmSentakuTangen = True Then Gaki = -1

        Dim REC_SY_KANTEN As TaldeLix.SY_KANTEN = Me.P_SY_KANTEN.FindData(prmSubjectCd, prmKantenCd)

        ' Unless GetPKanten gives 13 or the kanten is 99 or -1, a kanten with no TC_KANTEN items
        ' for Gaki, with String.Empty as the unit, returns only names with ExistKanten False.
        If (ComShare.clsUtil.GetPKanten(prmKantenCd) <> 13 AndAlso prmKantenCd <> 99 AndAlso prmKantenCd <> -1) Then
            Dim LIST3 As List(Of ComTeacher.TC_KANTEN) = Me.P_TC_KANTEN.FindList(Gaki, prmSubjectCd, String.Empty, prmKantenCd)
            If LIST3.Count = 0 Then
                Dim REC_DATA As New JD_RESULT

                REC_DATA.KantenCd = prmKantenCd
                REC_DATA.KantenNm = REC_SY_KANTEN.KantenNm
                REC_DATA.KantenRkNm = REC_SY_KANTEN.KantenRkNm
                REC_DATA.ExistKanten = False

                Return REC_DATA
            End If
        End If

        ' The Integer prmKantenCd selects the KantenCd overload of FindList, so JidoId, subject
        ' and kanten are filtered and the unit is left open.
        Dim LIST As List(Of JD_TANGEN_KANTEN) = Me.FindList(Gaki, JidoId, prmSubjectCd, prmKantenCd)

        If prmSentakuTangen = True Then
            For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, LIST(LOOP1).TangenCd)
                If rec.SelectFlg <> 1 Then LIST.RemoveAt(LOOP1)
            Next
        End If

        For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1

            ' With a String prmJido, the lookups use an empty TeacherId and Nen -1.
            Dim TC_SAIYO As ComTeacher.TC_SAIYO = Me.P_TC_SAIYO.FindData(TeacherId, Nen, LIST(LOOP1).Gaki, prmSubjectCd)
            Dim TC_TANGEN As ComTeacher.TC_TANGEN = Me.P_TC_TANGEN.FindData(TeacherId, Nen, LIST(LOOP1).Gaki, prmSubjectCd, LIST(LOOP1).TangenCd)

            If TC_TANGEN.HoryuFlg = 1 Then
                LIST.RemoveAt(LOOP1)
            ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                If TC_SAIYO.PHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
            ElseIf TC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                If TC_SAIYO.VHanFlg <> 1 Then LIST.RemoveAt(LOOP1)
            End If
        Next

        ' DataTotal receives prmGaki rather than the -1 used for selected units, so a prmGaki of 9
        ' or 0 still makes DataTotal read the Gaki 9 TC_SAIYOKANTEN rows.
        Dim REC_DATA2 As JD_RESULT = Me.DataTotal(prmGaki, LIST)

        REC_DATA2.Gaki = prmGaki
        REC_DATA2.KantenCd = prmKantenCd
        REC_DATA2.KantenNm = REC_SY_KANTEN.KantenNm
        REC_DATA2.KantenRkNm = REC_SY_KANTEN.KantenRkNm
        REC_DATA2.ExistKanten = True

        Return REC_DATA2


    End Function

    ''' <summary>
    ''' Lists the units for the Gaki, using 9 for Gaki 0, optionally keeps only those with SelectFlg
    ''' 1, and averages one kanten over them.
    ''' </summary>
    Public Function KantenClassAverage(ByVal prmCL As CL, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmKantenCd As Integer, _
                                       ByVal prmSentakuTangen As Boolean) As JD_RESULT

        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)

        If prmGaki = 0 Then
            L_TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindList(9, prmSubjectCd)
        Else
            L_TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindList(prmGaki, prmSubjectCd)
        End If

        ' Selection filtering is applied to the unit list here, before any record is searched.
        If prmSentakuTangen = True Then
            For LOOP1 As Integer = L_TC_TANGEN.Count - 1 To 0 Step -1
                Dim REC_TC_SENTAKU_TANGEN As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, L_TC_TANGEN(LOOP1).TangenCd)
                If REC_TC_SENTAKU_TANGEN.SelectFlg <> 1 Then L_TC_TANGEN.RemoveAt(LOOP1)
            Next
        End If

        Return KantenClassAverage(prmCL, prmGaki, prmSubjectCd, prmKantenCd, L_TC_TANGEN)

    End Function

    ''' <summary>
    ''' Sums per-unit totals and class averages, and TangenCount counts the units that had data.
    ''' BaseTotatuRitu uses raw totals and TotatuRitu weighted ones. For example, TokutenSumEx 150
    ''' of HyokaKantenEx 200 gives 75.
    ''' </summary>
    Public Function KantenClassAverage(ByVal prmCL As CL, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmKantenCd As Integer, _
                                       ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim TokutenAvg As Integer = 0
        Dim TokutenAvgEx As Integer = 0
        Dim HyokaKanten As Integer = 0
        Dim HyokaKantenEx As Integer = 0
        Dim TangenCount As Integer = 0

        ' Each unit is searched with its own Gaki across all JidoIds, and units without records or
        ' without a non-Ketsu JidoId are skipped.
        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN

            Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(REC_TC_TANGEN.Gaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, prmKantenCd)

            If LIST.Count = 0 Then Continue For

            Dim JidoCount As Integer = CountJido(LIST)

            If JidoCount = 0 Then Continue For

            Dim rec As JD_RESULT = DataTotal(prmGaki, LIST)

            TokutenSum += rec.Tokuten
            TokutenSumEx += rec.TokutenEx
            ' Averages are rounded per unit before being added, so two units averaging 15.6 and
            ' 12.4 give TokutenAvg 28.
            TokutenAvg += ComShare.clsUtil.ToHalfAdjust(CDbl(rec.Tokuten / JidoCount), 0)
            TokutenAvgEx += ComShare.clsUtil.ToHalfAdjust(CDbl(rec.TokutenEx / JidoCount), 0)
            HyokaKanten += rec.Haiten
            HyokaKantenEx += rec.HaitenEx
            TangenCount += 1

        Next

        Dim REC_DATA As New JD_RESULT

        If TangenCount <> 0 Then

            ' When the raw Haiten sum is 0, the rates are set to 0 instead of dividing.
            If HyokaKanten = 0 Then
                REC_DATA.TotatuRitu = 0
                REC_DATA.TotatsuAvgDec = 0
            Else
                REC_DATA.BaseTotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HyokaKanten), 0)
                REC_DATA.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HyokaKantenEx), 0)
                REC_DATA.TotatsuAvgDec = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HyokaKantenEx), 1)
            End If

            REC_DATA.TotatsuAvg = REC_DATA.TotatuRitu
            REC_DATA.TokutenAvg = TokutenAvg
            REC_DATA.TokutenAvgEx = TokutenAvgEx
            REC_DATA.Tokuten = TokutenSum
            REC_DATA.Haiten = HyokaKanten
            REC_DATA.TokutenEx = TokutenSumEx
            REC_DATA.HaitenEx = HyokaKantenEx

        End If

        Return REC_DATA

    End Function

    'Chart用設問全体%
    Public Function KantenClassAverage(ByVal prmCL As CL, _
                                       ByVal prmGaki As Integer, _
                                       ByVal prmSubjectCd As Integer, _
                                       ByVal prmKantenCd As Integer) As JD_RESULT

        ' Averages one kanten over the units that PickupTangen returns for prmGaki and
        ' prmSubjectCd.
        Dim rec As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)
        Dim ret As JD_RESULT

        ret = KantenClassAverage(prmCL, prmGaki, prmSubjectCd, prmKantenCd, rec)

        Return ret

    End Function

    'Chart用設問全体%
    Public Function KantenClassAverage(ByVal prmCL As CL, _
                                        ByVal prmSubjectCd As Integer, _
                                        ByVal prmKantenCd As Integer) As JD_RESULT

        ' Adds up the per-Gaki kanten averages over every Gaki of D_TC_INFO.Gakisei. TotatuRitu is
        ' computed from the raw sums and TotatuRituEx from the weighted ones.
        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim TokutenAvg As Integer = 0
        Dim TokutenAvgEx As Integer = 0
        Dim HyokaKantenEx As Integer = 0
        Dim TokutenRituEx As Integer = 0
        Dim Average As Boolean = False

        For Each REC_SY_GAKI As TaldeLix.SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)


            ' Kanten 99 is averaged by passing -1, which leaves the kanten filter to MatchKanten
            ' with -1 and the pairing rule.
            If prmKantenCd <> 99 Then

                Dim rec As JD_RESULT = KantenClassAverage(prmCL, REC_SY_GAKI.Gaki, prmSubjectCd, prmKantenCd)

                If rec.TokutenAvg <> -1 Then
                    TokutenAvg = TokutenAvg + rec.TokutenAvg
                    TokutenAvgEx = TokutenAvgEx + rec.TokutenAvgEx
                    TokutenSum = TokutenSum + rec.Tokuten
                    ' HyokaKantenEx accumulates the raw Haiten and TokutenRituEx the weighted
                    ' HaitenEx, which is how the two rates below are formed.
                    HyokaKantenEx = HyokaKantenEx + rec.Haiten
                    TokutenSumEx = TokutenSumEx + rec.TokutenEx
                    TokutenRituEx = TokutenRituEx + rec.HaitenEx
                    Average = True
                End If

            Else

                Dim rec As JD_RESULT = KantenClassAverage(prmCL, REC_SY_GAKI.Gaki, prmSubjectCd, -1)

                If rec.TokutenAvg <> -1 Then
                    TokutenAvg = TokutenAvg + rec.TokutenAvg
                    TokutenAvgEx = TokutenAvgEx + rec.TokutenAvgEx
                    TokutenSum = TokutenSum + rec.Tokuten
                    HyokaKantenEx = HyokaKantenEx + rec.Haiten
                    TokutenSumEx = TokutenSumEx + rec.TokutenEx
                    TokutenRituEx = TokutenRituEx + rec.HaitenEx
                    Average = True
                End If

            End If

        Next

        Dim rec2 As New JD_RESULT

        If Average = True Then
            rec2.TokutenEx = TokutenSumEx
            rec2.TokutenAvg = TokutenAvg
            rec2.TokutenAvgEx = TokutenAvgEx
            If HyokaKantenEx = 0 Then
                rec2.TotatuRitu = 0
            Else
                ' TotatuRitu divides the raw score sum by the raw Haiten sum, so 150 over 200
                ' gives 75.
                rec2.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HyokaKantenEx), 0)
            End If

            If TokutenRituEx = 0 Then
                rec2.TotatuRituEx = 0
            Else
                ' TotatuRituEx divides the weighted score sum by the weighted Haiten sum, rounded
                ' down.
                rec2.TotatuRituEx = CInt(ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / TokutenRituEx), 0))
            End If
        End If

        Return rec2

    End Function

    'PickupSindanChart 判断文全体で必要な配点、得点、達成率、平均を取得する
    Public Function PickupSindanChart(ByVal prmCL As CL, _
                             ByVal prmL_FX_KANTEN As ComTangen.LIST_FX_KANTEN, _
                             ByVal prmJidoId As String, _
                             ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal blnGengoUse As Boolean, _
                             ByVal prmAverageType As Integer, _
                             ByVal prmSentakuTangen As Boolean) As List(Of JD_CHART)

        ' Chart rows for one JidoId and subject, one per kanten that the radar settings show, in
        ' their order. A missing kanten gets -1 values, and the class average follows
        ' prmAverageType.
        If prmSentakuTangen Then
            prmGaki = -1
        End If

        Dim L_JD_CHART As New List(Of JD_CHART)

        Dim rec_tc_fnc As ComTeacher.TC_FNC = prmCL.TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, _
                                                                         ComShare.GL.clsGlobal.G_Nen)

        '順番付き判断文仕様用
        Dim Sort As Integer() = rec_tc_fnc.GetRaderChartSort(prmSubjectCd, blnGengoUse)

        ' GetRaderChartSort gives the order, and CheckRaderChartDisp removes kanten that are not
        ' shown.
        For Each Kanten As Integer In Sort

            If Not rec_tc_fnc.CheckRaderChartDisp(prmSubjectCd, blnGengoUse, Kanten) Then Continue For
            Dim rec_JD_CHART As New JD_CHART

            Dim rec As JD_RESULT = PickupKanten(prmCL, prmJidoId, prmGaki, prmSubjectCd, Kanten, prmSentakuTangen)

            rec_JD_CHART.KantenCd = Kanten
            rec_JD_CHART.KantenNm = rec.KantenNm
            rec_JD_CHART.KantenRkNm = rec.KantenRkNm

            ' For a kanten with no items, all three chart values are -1.
            If rec.ExistKanten = False Then

                rec_JD_CHART.TotatuRitu = -1
                rec_JD_CHART.TotatuA = -1
                rec_JD_CHART.TotatuAvg = -1

                L_JD_CHART.Add(rec_JD_CHART)

            Else

                rec_JD_CHART.TotatuRitu = rec.TotatuRitu
                rec_JD_CHART.TotatuA = rec.TotatuA

                ' prmAverageType 0 uses KantenClassAverage, 1 uses L_CL_AVERAGE_TANGEN rounded
                ' down, and 2 uses LIST_FX_KANTEN.TotatuAverage. Other values leave TotatuAvg as a
                ' new JD_CHART has it.
                Select Case prmAverageType
                    Case 0 ' 従来方式
                        rec = KantenClassAverage(prmCL, prmGaki, prmSubjectCd, Kanten, prmSentakuTangen)
                        rec_JD_CHART.TotatuAvg = rec.TotatuRitu
                    Case 1 '仮
                        rec_JD_CHART.TotatuAvg = ComShare.clsUtil.ToRoundDown(prmCL.L_CL_AVERAGE_TANGEN.GetKantenTotatuAve(prmCL, _
                                                                                                                      prmGaki, _
                                                                                                                      prmSubjectCd, _
                                                                                                                      Kanten, _
                                                                                                                      prmSentakuTangen), 0)
                    Case 2 '範囲方式
                        rec_JD_CHART.TotatuAvg = prmL_FX_KANTEN.TotatuAverage(prmCL.TCN, prmGaki, prmSubjectCd, Kanten, prmSentakuTangen)
                End Select

                L_JD_CHART.Add(rec_JD_CHART)

            End If

        Next

        Return L_JD_CHART


    End Function

    Public Function PickupSindanChart(ByVal prmCL As CL, _
                             ByVal prmL_FX_KANTEN As ComTangen.LIST_FX_KANTEN, _
                             ByVal prmJidoId As String, _
                             ByVal prmGaki As Integer, _
                             ByVal prmAverageType As Integer, _
                             ByVal prmSentakuTangen As Boolean) As List(Of JD_CHART)

        ' Chart rows per subject rather than per kanten, each taken with kanten -1 so that all
        ' kanten of the subject are included.
        If prmSentakuTangen Then
            prmGaki = -1
        End If

        Dim L_JD_CHART As New List(Of JD_CHART)

        Dim rec_tc_fnc As ComTeacher.TC_FNC = prmCL.TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        Dim kamokuList As New List(Of Integer)

        ' The subject list is fixed in this order, so the chart rows always follow it.
        kamokuList.Add(CInt(clsCst.教科コード.国語.ToID))
        kamokuList.Add(CInt(clsCst.教科コード.社会.ToID))
        kamokuList.Add(CInt(clsCst.教科コード.数学.ToID))
        kamokuList.Add(CInt(clsCst.教科コード.理科.ToID))

        For Each kamoku As Integer In kamokuList
            Dim rec_JD_CHART As New JD_CHART
            ' Each row takes its name from L_SY_SUBJECT, and ExistKanten is not checked here.
            Dim rec As JD_RESULT = PickupKanten(prmCL, prmJidoId, prmGaki, kamoku, -1, prmSentakuTangen)
            Dim RSY_SUBJECT As TaldeLix.SY_SUBJECT = prmCL.SY.L_SY_SUBJECT.FindData(kamoku)

            rec_JD_CHART.KantenNm = RSY_SUBJECT.SubjectNm

            rec_JD_CHART.TotatuRitu = rec.TotatuRitu
            rec_JD_CHART.TotatuA = rec.TotatuA

            Select Case prmAverageType

                Case 0 ' 従来方式
                    rec = KantenClassAverage(prmCL, prmGaki, kamoku, -1, prmSentakuTangen)
                    rec_JD_CHART.TotatuAvg = rec.TotatuRitu

                Case 1 '仮
                    rec_JD_CHART.TotatuAvg = ComShare.clsUtil.ToRoundDown(prmCL.L_CL_AVERAGE.GetKantenTotatuAve(prmCL, _
                                                                                                                 prmGaki, _
                                                                                                                 kamoku, _
                                                                                                                 -1, _
                                                                                                                 prmSentakuTangen), 0)
                Case 2 '範囲方式
                    rec_JD_CHART.TotatuAvg = prmL_FX_KANTEN.TotatuAverage(prmCL.TCN, prmGaki, kamoku, -1, prmSentakuTangen)


            End Select

            L_JD_CHART.Add(rec_JD_CHART)

        Next

        Return L_JD_CHART

    End Function


    Public Function PickupSindanChart(ByVal prmCL As CL, _
                             ByVal prmJidoId As String, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal blnGengoUse As Boolean) As List(Of JD_SUII)

        ' For each kanten shown in the radar settings, collects the rate for every Gaki of
        ' D_TC_INFO.Gakisei in that Gaki order, with -1 where the kanten has no items.
        Dim L_JD_SUII As New List(Of JD_SUII)

        Dim rec_tc_fnc As ComTeacher.TC_FNC = prmCL.TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, _
                                                                         ComShare.GL.clsGlobal.G_Nen)

        '順番付き判断文仕様用

        Dim Sort As Integer() = rec_tc_fnc.GetRaderChartSort(prmSubjectCd, blnGengoUse)

        For Each Kanten As Integer In Sort

            If Not rec_tc_fnc.CheckRaderChartDisp(prmSubjectCd, blnGengoUse, Kanten) Then Continue For

            Dim JD_SUII As New JD_SUII
            JD_SUII.TotatuRitu = New List(Of Integer)

            Dim rec As JD_RESULT

            ' The Gaki loop adds one rate per Gaki, so every kanten's list has the same length and
            ' order.
            For Each REC_SY_GAKI As TaldeLix.SY_GAKI In prmCL.SY.L_SY_GAKI.FindList(prmCL.TC.D_TC_INFO.Gakisei)

                rec = PickupKanten(prmCL, prmJidoId, REC_SY_GAKI.Gaki, prmSubjectCd, Kanten, False)

                JD_SUII.KantenCd = Kanten
                JD_SUII.KantenNm = rec.KantenNm
                JD_SUII.KantenRkNm = rec.KantenRkNm

                If rec.ExistKanten = False Then
                    JD_SUII.TotatuRitu.Add(-1)
                Else
                    JD_SUII.TotatuRitu.Add(rec.TotatuRitu)
                End If

            Next

            L_JD_SUII.Add(JD_SUII)

        Next

        Return L_JD_SUII

    End Function

    ''' <summary>
    ''' Removes C_知技漢字 and C_知技言葉 records from the given list in place, walking backwards so that
    ''' removals do not skip records.
    ''' </summary>
    Public Sub RemoveKanjiKotoba(ByVal prmL_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN))

        For LOOP1 As Integer = prmL_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            If (prmL_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技漢字 OrElse _
                prmL_JD_TANGEN_KANTEN(LOOP1).KantenCd = C_知技言葉) Then prmL_JD_TANGEN_KANTEN.RemoveAt(LOOP1)

        Next

    End Sub

    ''' <summary>
    ''' Removes, in place, every record whose TangenCd is not among prmL_TC_TANGEN, walking
    ''' backwards so that removals do not skip records.
    ''' </summary>
    Public Sub RemoveOtherTangen(ByVal prmL_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN), _
                                 ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN))

        For LOOP1 As Integer = prmL_JD_TANGEN_KANTEN.Count - 1 To 0 Step -1

            Dim find_flag As Boolean = False

            For Each REC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN
                If prmL_JD_TANGEN_KANTEN(LOOP1).TangenCd = REC_TANGEN.TangenCd Then
                    find_flag = True
                    Exit For
                End If
            Next

            If find_flag = False Then
                prmL_JD_TANGEN_KANTEN.RemoveAt(LOOP1)
            End If

        Next

    End Sub

    ''' <summary>
    ''' One JD_RESULT per unit in L_TC_TANGEN for one JidoId, totalled with the unit's own Gaki,
    ''' after removing 国語 kanji and kotoba records.
    ''' </summary>
    Private Function PickupTangen(ByVal prmCL As CL, _
                                  ByVal prmJidoId As String, _
                                  ByVal L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As List(Of JD_RESULT)

        Dim L_JD_RESULT As New List(Of JD_RESULT)

        For Each TC_TANGEN As ComTeacher.TC_TANGEN In L_TC_TANGEN
            Dim LIST As List(Of JD_TANGEN_KANTEN) = FindList(TC_TANGEN.Gaki, prmJidoId, TC_TANGEN.SubjectCd, TC_TANGEN.TangenCd)

            If TC_TANGEN.SubjectCd = CInt(clsCst.教科コード.国語.ToID) Then
                For LOOP1 As Integer = LIST.Count - 1 To 0 Step -1
                    If (LIST(LOOP1).KantenCd = C_知技漢字 OrElse _
                        LIST(LOOP1).KantenCd = C_知技言葉) Then LIST.RemoveAt(LOOP1)
                Next
            End If

            Dim rec As JD_RESULT = DataTotal(TC_TANGEN.Gaki, LIST)

            ' Ketsu is taken from the first remaining record only.
            If LIST.Count > 0 Then
                If LIST(0).Ketsu = 1 Then rec.Ketsu = 1
            End If

            rec.Gaki = TC_TANGEN.Gaki
            rec.TangenCd = TC_TANGEN.TangenCd
            rec.TangenNm = TC_TANGEN.TangenNm

            ' The sentence is attached only when L_JD_SINDAN_TAN is loaded.
            If prmCL.L_JD_SINDAN_TAN IsNot Nothing Then
                Dim rec_sindan As JD_SINDAN_TAN = prmCL.L_JD_SINDAN_TAN.FindData(prmJidoId, TC_TANGEN.TangenCd)
                rec.Sindan = rec_sindan.Sindanbun
            End If

            L_JD_RESULT.Add(rec)

        Next

        Return L_JD_RESULT

    End Function


#End Region


#Region "常用メソッド"

    ''' <summary>
    ''' Reads the grade value of kanten 13 for one JidoId from L_JD_TOKUTEN_HOJO, sets the kanten
    ''' fields and names, and adds the matching TC_SINDAN_KAN sentence when a grade exists.
    ''' </summary>
    Private Function KantenKanitai(ByVal prmCL As CL, _
                                   ByVal prmTestCd As String, _
                                   ByVal prmJidoId As String, _
                                   ByVal prmGaki As Integer, _
                                   ByVal prmSubjectCd As Integer, _
                                   ByVal prmTangenCd As String, _
                                   ByVal prmSentakuTangen As Boolean) As JD_RESULT

        Dim rec23 As TaldeLix.SY_KANTEN = prmCL.SY.L_SY_KANTEN.FindData(prmSubjectCd, 13)
        Dim REC_DATA23 As JD_RESULT

        ' Without a specific unit, the subject-wide GetHyokaValue is used, and its TCN overload
        ' for selected units. Otherwise the unit-level overload is used.
        If String.IsNullOrEmpty(prmTangenCd) OrElse prmTangenCd = "9999999999" Then
            If prmSentakuTangen Then
                REC_DATA23 = prmCL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmCL.TCN, prmGaki, prmJidoId, prmSubjectCd, 13)
            Else
                REC_DATA23 = prmCL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, 13)
            End If
        Else
            REC_DATA23 = prmCL.L_JD_TOKUTEN_HOJO.GetHyokaValue(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, 13)
        End If

        REC_DATA23.PKantenCd = 13
        REC_DATA23.CKantenCd = 0
        REC_DATA23.KantenNm = rec23.KantenNm
        REC_DATA23.KantenRkNm = rec23.KantenRkNm
        REC_DATA23.ExistKanten = True

        If String.IsNullOrEmpty(REC_DATA23.Hyoka) = False Then
            Dim rec_slndan23 As ComTeacher.TC_SINDAN_KAN = prmCL.TCN.L_TC_SINDAN_KAN.FindData(prmTestCd, _
                                                                                              prmSubjectCd, _
                                                                                              13, _
                                                                                              REC_DATA23.Hyoka)
            REC_DATA23.Sindan = rec_slndan23.Sindanbun
        End If

        Return REC_DATA23

    End Function

    ''' <summary>
    ''' Adds one JD_RESULT per code in KantenList to L_JD_RESULT in list order. A kanten with no
    ''' usable TC_KANTEN items gets a placeholder with ExistKanten False, and the others get the
    ''' DataTotal of their records with a sentence when prmTestCd is set.
    ''' </summary>
    Private Sub AddKantenData(ByVal prmCL As CL, _
                              ByVal prmTestCd As String, _
                              ByVal prmJidoId As String, _
                              ByVal prmGaki As Integer, _
                              ByVal prmSubjectCd As Integer, _
                              ByVal prmTangenCd As String, _
                              ByVal KantenList() As Integer, _
                              ByVal prmSentakuTangen As Boolean, _
                              ByVal L_JD_RESULT As List(Of JD_RESULT))

        For Each Kanten As Integer In KantenList

            Dim REC_SY_KANTEN As TaldeLix.SY_KANTEN = prmCL.SY.L_SY_KANTEN.FindData(prmSubjectCd, Kanten)
            Dim LIST3 As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.FindList(prmGaki, _
                                                                                        prmSubjectCd, _
                                                                                        prmTangenCd, _
                                                                                        Kanten)

            ' When CheckSubject rejects the subject, clearing the item list turns every kanten
            ' into a placeholder.
            If prmCL.TC.L_TC_SENKA.CheckSubject(prmCL.TC.D_TC_INFO, prmSubjectCd) = False Then
                LIST3.Clear()
            End If

            If prmSentakuTangen Then
                For LOOP1 As Integer = LIST3.Count - 1 To 0 Step -1
                    Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, LIST3(LOOP1).TangenCd)
                    If rec.SelectFlg <> 1 Then LIST3.RemoveAt(LOOP1)
                Next
            End If

            For LOOP1 As Integer = LIST3.Count - 1 To 0 Step -1

                Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(LIST3(LOOP1).Gaki, prmSubjectCd)
                Dim REC_TANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(LIST3(LOOP1).Gaki, _
                                                                                        prmSubjectCd, _
                                                                                        LIST3(LOOP1).TangenCd)

                If REC_TANGEN.HoryuFlg = 1 Then
                    LIST3.RemoveAt(LOOP1)
                ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                    If REC_SAIYO.PHanFlg <> 1 Then LIST3.RemoveAt(LOOP1)
                ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                    If REC_SAIYO.VHanFlg <> 1 Then LIST3.RemoveAt(LOOP1)
                End If

            Next

            ' No usable items remain for this kanten, so a placeholder with names, ExistKanten
            ' False and an empty Hyoka is added.
            If LIST3.Count = 0 Then

                Dim REC_JD_RESULT As New JD_RESULT
                REC_JD_RESULT.KantenCd = Kanten
                REC_JD_RESULT.KantenNm = REC_SY_KANTEN.KantenNm
                REC_JD_RESULT.KantenRkNm = REC_SY_KANTEN.KantenRkNm
                REC_JD_RESULT.ExistKanten = False
                REC_JD_RESULT.Hyoka = ""
                L_JD_RESULT.Add(REC_JD_RESULT)

            Else

                Dim LIST3_2 As List(Of JD_TANGEN_KANTEN)

                ' Gaki -1, no unit or the 9999999999 open value searches across units with
                ' FindList. Otherwise FindData returns one record, or a blank one when nothing
                ' matches.
                If prmGaki = -1 OrElse String.IsNullOrEmpty(prmTangenCd) OrElse _
                    prmTangenCd = "9999999999" Then

                    LIST3_2 = FindList(prmGaki, prmJidoId, prmSubjectCd, Kanten)

                Else

                    LIST3_2 = New List(Of JD_TANGEN_KANTEN)
                    LIST3_2.Add(FindData(prmGaki, prmJidoId, prmSubjectCd, prmTangenCd, Kanten))

                End If

                If prmSentakuTangen Then
                    For LOOP1 As Integer = LIST3_2.Count - 1 To 0 Step -1
                        Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, LIST3_2(LOOP1).TangenCd)
                        If rec.SelectFlg <> 1 Then LIST3_2.RemoveAt(LOOP1)
                    Next
                End If

                For LOOP1 As Integer = LIST3_2.Count - 1 To 0 Step -1

                    Dim REC_SAIYO As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(LIST3_2(LOOP1).Gaki, prmSubjectCd)
                    Dim REC_TANGEN As ComTeacher.TC_TANGEN = prmCL.TCN.L_TC_TANGEN.FindData(LIST3_2(LOOP1).Gaki, _
                                                                                            prmSubjectCd, _
                                                                                            LIST3_2(LOOP1).TangenCd)

                    If REC_TANGEN.HoryuFlg = 1 Then
                        LIST3_2.RemoveAt(LOOP1)
                    ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.P.ToID) Then
                        If REC_SAIYO.PHanFlg <> 1 Then LIST3_2.RemoveAt(LOOP1)
                    ElseIf REC_TANGEN.TangenKbn = CInt(clsCst.単元区分.V.ToID) Then
                        If REC_SAIYO.VHanFlg <> 1 Then LIST3_2.RemoveAt(LOOP1)
                    End If

                Next

                Dim REC_JD_RESULT As JD_RESULT = DataTotal(prmGaki, LIST3_2)

                REC_JD_RESULT.KantenCd = Kanten
                REC_JD_RESULT.KantenNm = REC_SY_KANTEN.KantenNm
                REC_JD_RESULT.KantenRkNm = REC_SY_KANTEN.KantenRkNm
                REC_JD_RESULT.ExistKanten = True

                ' The sentence is looked up by test code, subject, kanten and grade only when the
                ' total has a grade and prmTestCd is not empty.
                If String.IsNullOrEmpty(REC_JD_RESULT.Hyoka) = False AndAlso String.IsNullOrEmpty(prmTestCd) = False Then
                    Dim rec_sindan As ComTeacher.TC_SINDAN_KAN = prmCL.TCN.L_TC_SINDAN_KAN.FindData(prmTestCd, _
                                                                                                     prmSubjectCd, _
                                                                                                     Kanten, _
                                                                                                     REC_JD_RESULT.Hyoka)
                    REC_JD_RESULT.Sindan = rec_sindan.Sindanbun
                End If

                L_JD_RESULT.Add(REC_JD_RESULT)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Counts distinct JidoIds that have at least one record without Ketsu. A JidoId whose first
    ''' record is Ketsu is still counted if a later record is not.
    ''' </summary>
    Private Function CountJido(ByVal L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN)) As Integer

        Dim jidoList As New List(Of String)
        Dim count As Integer = 0

        For Each REC As JD_TANGEN_KANTEN In L_JD_TANGEN_KANTEN
            If jidoList.Contains(REC.JidoId) = True Then Continue For
            If REC.Ketsu = 1 Then Continue For
            jidoList.Add(REC.JidoId)
            count += 1
        Next

        Return count

    End Function

    ''' <summary>
    ''' Sums the records into one JD_RESULT. Raw totals give Tokuten, Haiten, KijunA/B and
    ''' BaseHyoka, and weighted totals give TokutenEx, HaitenEx, KijunAEx/BEx, TotatuRitu, TotatuA/B
    ''' and Hyoka. Ketsu records count only toward the A/B threshold sums and HyokaHaitenSum.
    ''' </summary>
    Private Function DataTotal(ByVal prmGaki As Integer, _
                               ByVal L_JD_TANGEN_KANTEN As List(Of JD_TANGEN_KANTEN)) As JD_RESULT

        Dim rec As New JD_RESULT
        Dim TokutenSum As Integer = 0
        Dim HaitenSum As Integer = 0
        Dim KijunSumA As Decimal = 0
        Dim KijunSumB As Decimal = 0
        Dim TokutenSumEx As Integer = 0
        Dim KantenGokeiExSum As Decimal = 0
        Dim HaitenSumEx As Decimal = 0
        Dim KijunSumAEx As Decimal = 0
        Dim KijunSumBEx As Decimal = 0
        Dim HyokaSumA As Decimal = 0
        Dim HyokaSumB As Decimal = 0
        Dim HyokaHaitenSum As Integer = 0
        Dim Count As Integer = 0

        For Each REC_TK As JD_TANGEN_KANTEN In L_JD_TANGEN_KANTEN

            ' The TC_SAIYO and TC_TANGEN lookups use each record's own TeacherId, Nen, Gaki and
            ' subject.
            Dim rec_saiyo As ComTeacher.TC_SAIYO = P_TC_SAIYO.FindData(REC_TK.TeacherId, REC_TK.Nen, REC_TK.Gaki, REC_TK.SubjectCd)
            Dim rec_tangen As ComTeacher.TC_TANGEN = P_TC_TANGEN.FindData(REC_TK.TeacherId, REC_TK.Nen, REC_TK.Gaki, REC_TK.SubjectCd, REC_TK.TangenCd)

            Dim HyokaA2 As Decimal
            Dim HyokaB2 As Decimal
            Dim KijunA As Decimal
            Dim KijunB As Decimal

            ' For K units the thresholds are the weighted HaitenEx times PerA and PerB of
            ' TC_SAIYO_MINI, so HaitenEx 30 with PerA 80 gives 24.
            If rec_tangen.TangenKbn = CInt(clsCst.単元区分.K.ToID) Then

                Dim rec_saiyo_mini As ComTeacher.TC_SAIYO_MINI = P_TC_SAIYO_MINI.FindData(REC_TK.Gaki, 1, REC_TK.SubjectCd)
                HyokaA2 = REC_TK.HyokaAEx
                HyokaB2 = REC_TK.HyokaBEx
                KijunA = REC_TK.HaitenEx * rec_saiyo_mini.PerA / 100
                KijunB = REC_TK.HaitenEx * rec_saiyo_mini.PerB / 100

            Else

                Dim REC_KANTEN As ComTeacher.TC_SAIYOKANTEN

                ' A prmGaki of 9 or 0 reads the Gaki 9 TC_SAIYOKANTEN row, and any other value
                ' reads the record's own Gaki. The PKanten part of the record's KantenCd selects
                ' the row.
                Select Case prmGaki
                    Case 9, 0
                        REC_KANTEN = P_TC_SAIYOKANTEN.FindData(REC_TK.TeacherId, REC_TK.Nen, 9, REC_TK.SubjectCd, _
                          1, ComShare.clsUtil.GetPKanten(REC_TK.KantenCd))
                    Case Else
                        REC_KANTEN = P_TC_SAIYOKANTEN.FindData(REC_TK.TeacherId, REC_TK.Nen, REC_TK.Gaki, REC_TK.SubjectCd, _
                          1, ComShare.clsUtil.GetPKanten(REC_TK.KantenCd))
                End Select

                ' With IchiritsuFlg 1 the thresholds are Haiten times RitsuA and RitsuB, so Haiten
                ' 20 with RitsuA 80 gives 16. Otherwise the stored HyokaA and HyokaB are used, and
                ' the weighted thresholds are rounded down.
                If rec_saiyo.IchiritsuFlg = 1 Then

                    HyokaA2 = REC_TK.Haiten * REC_KANTEN.RitsuA / 100
                    HyokaB2 = REC_TK.Haiten * REC_KANTEN.RitsuB / 100
                    KijunA = REC_TK.HaitenEx * REC_KANTEN.RitsuA / 100
                    KijunB = REC_TK.HaitenEx * REC_KANTEN.RitsuB / 100

                Else

                    HyokaA2 = REC_TK.HyokaA
                    HyokaB2 = REC_TK.HyokaB
                    KijunA = ComShare.clsUtil.ToRoundDown(CDbl(REC_TK.HyokaAEx), 0)
                    KijunB = ComShare.clsUtil.ToRoundDown(CDbl(REC_TK.HyokaBEx), 0)

                End If

            End If

            ' A non-Ketsu record whose KantenGokeiEx is -1 is left out entirely.
            If REC_TK.Ketsu <> 1 AndAlso REC_TK.KantenGokeiEx = -1 Then Continue For

            HyokaHaitenSum = HyokaHaitenSum + REC_TK.Haiten
            HyokaSumA = HyokaSumA + HyokaA2
            HyokaSumB = HyokaSumB + HyokaB2

            ' Ketsu records stop here. Their Haiten and thresholds are already in HyokaHaitenSum
            ' and HyokaSumA/B but not in any score or Haiten total.
            If REC_TK.Ketsu = 1 Then Continue For

            ' For K units the raw totals take the rounded-down weighted values, since only
            ' weighted values are set for them.
            If rec_tangen.TangenKbn = CInt(clsCst.単元区分.K.ToID) Then
                TokutenSum = TokutenSum + CInt(ComShare.clsUtil.ToRoundDown(CDbl(REC_TK.KantenGokeiEx), 0))
                HaitenSum = HaitenSum + CInt(ComShare.clsUtil.ToRoundDown(CDbl(REC_TK.HaitenEx), 0))
                KijunSumA = KijunSumA + KijunA
                KijunSumB = KijunSumB + KijunB
            Else
                TokutenSum = TokutenSum + REC_TK.KantenGoukei
                HaitenSum = HaitenSum + REC_TK.Haiten
                KijunSumA = KijunSumA + HyokaA2
                KijunSumB = KijunSumB + HyokaB2
            End If
            ' Weighted scores are rounded down per record before summing, so 7.9 and 8.9 add up to
            ' 15, not 16.
            TokutenSumEx += CInt(ComShare.clsUtil.ToRoundDown(CDbl(REC_TK.KantenGokeiEx), 0))
            KantenGokeiExSum = KantenGokeiExSum + REC_TK.KantenGokeiEx
            HaitenSumEx = HaitenSumEx + REC_TK.HaitenEx
            KijunSumAEx = KijunSumAEx + KijunA
            KijunSumBEx = KijunSumBEx + KijunB
            Count += 1
        Next

        ' Two records with Haiten 20 and 10 and thresholds 16 and 8 give TokutenA 24 and
        ' BaseTotatuA 24 × 100 / 30 = 80.
        If HyokaHaitenSum > 0 Then
            rec.TokutenA = ComShare.clsUtil.ToHalfAdjust(CDbl(HyokaSumA), 0)
            rec.TokutenB = ComShare.clsUtil.ToHalfAdjust(CDbl(HyokaSumB), 0)
            rec.BaseTotatuA = ComShare.clsUtil.ToRoundDown(ComShare.clsUtil.ToRoundUp(CDbl(HyokaSumA), 0) * 100 / HyokaHaitenSum, 0)
            rec.BaseTotatuB = ComShare.clsUtil.ToRoundDown(ComShare.clsUtil.ToRoundUp(CDbl(HyokaSumB), 0) * 100 / HyokaHaitenSum, 0)
        End If

        ' With no counted record, only the A/B fields above may be set, and the scores, rates and
        ' grades stay as a new JD_RESULT has them.
        If Count = 0 Then Return rec

        rec.Tokuten = TokutenSum
        rec.Haiten = HaitenSum
        rec.KijunA = ComShare.clsUtil.ToRoundUp(CDbl(KijunSumA), 0)
        rec.KijunB = ComShare.clsUtil.ToRoundUp(CDbl(KijunSumB), 0)
        rec.TokutenEx = TokutenSumEx
        rec.HaitenEx = ComShare.clsUtil.ToRoundDown(CDbl(HaitenSumEx), 0)
        If rec.Haiten = 0 Then
            rec.BaseTotatuRituEx = 0
        Else
            ' Tokuten 24 over Haiten 30 gives 80, and BaseTotatuRitu is this value rounded down.
            rec.BaseTotatuRituEx = (rec.Tokuten * 100) / rec.Haiten
        End If
        rec.BaseTotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl(rec.BaseTotatuRituEx), 0)

        If rec.HaitenEx = 0 Then
            rec.TotatuRituEx = 0
        Else
            rec.TotatuRituEx = (rec.TokutenEx * 100) / rec.HaitenEx
        End If
        rec.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl(rec.TotatuRituEx), 0)

        rec.KijunAEx = ComShare.clsUtil.ToRoundUp(CDbl(KijunSumAEx), 0)
        rec.KijunBEx = ComShare.clsUtil.ToRoundUp(CDbl(KijunSumBEx), 0)
        ' TotatuA and TotatuB express the weighted thresholds as percentages of HaitenEx, rounded
        ' down, so thresholds 24 and 15 over 30 give 80 and 50.
        If rec.HaitenEx = 0 Then
            rec.TotatuA = 0
            rec.TotatuB = 0
        Else
            rec.TotatuA = ComShare.clsUtil.ToRoundDown(CDbl(KijunSumAEx * 100 / rec.HaitenEx), 0)
            rec.TotatuB = ComShare.clsUtil.ToRoundDown(CDbl(KijunSumBEx * 100 / rec.HaitenEx), 0)
        End If

        ' The grades compare with the unrounded threshold sums, whereas KijunA and KijunAEx are
        ' stored rounded up. A total of 24 with a threshold of 23.5 grades A and shows KijunA 24.
        If New Decimal(TokutenSum) >= KijunSumA Then
            rec.BaseHyoka = "A"
        ElseIf New Decimal(TokutenSum) >= KijunSumB Then
            rec.BaseHyoka = "B"
        Else
            rec.BaseHyoka = "C"
        End If

        If New Decimal(TokutenSumEx) >= KijunSumAEx Then
            rec.Hyoka = "A"
        ElseIf New Decimal(TokutenSumEx) >= KijunSumBEx Then
            rec.Hyoka = "B"
        Else
            rec.Hyoka = "C"
        End If

        Return rec

    End Function

#End Region


    ''' <summary>
    ''' Class or whole-group average for one unit and kanten, built as a one-unit list and passed to
    ''' 選択単元観点学級平均.
    ''' </summary>
    Public Function 単元観点学級平均(ByVal prmCL As CL, _
                                     ByVal prmClassId As String, _
                                     ByVal prmGaki As Integer, _
                                     ByVal prmSubjectCd As Integer, _
                                     ByVal prmTangenCd As String, _
                                     ByVal prmKantenCd As Integer) As JD_RESULT

        Dim TC_TANGEN_LIST As New List(Of ComTeacher.TC_TANGEN)
        TC_TANGEN_LIST.Add(prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd))

        '単元観点平均を取得
        Return 選択単元観点学級平均(prmCL, prmClassId, prmGaki, prmSubjectCd, TC_TANGEN_LIST, prmKantenCd)


    End Function

    ''' <summary>
    ''' Same as 単元観点学級平均 but passes blnKanten on to 選択単元観点学級平均Ex and its 国語 rules.
    ''' </summary>
    Public Function 単元観点学級平均Ex(ByVal prmCL As CL, _
                                     ByVal prmClassId As String, _
                                     ByVal prmGaki As Integer, _
                                     ByVal prmSubjectCd As Integer, _
                                     ByVal prmTangenCd As String, _
                                     ByVal prmKantenCd As Integer, _
                                     ByVal blnKanten As Boolean) As JD_RESULT

        Dim TC_TANGEN_LIST As New List(Of ComTeacher.TC_TANGEN)
        TC_TANGEN_LIST.Add(prmCL.TCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd))

        '単元観点平均を取得
        Return 選択単元観点学級平均Ex(prmCL, prmClassId, prmGaki, prmSubjectCd, TC_TANGEN_LIST, prmKantenCd, blnKanten)

    End Function

    ''' <summary>
    ''' For each unit and each TC_KANTEN item that matches prmKantenCd, it takes the per-item
    ''' average through the Nyujun overloads of TangenKantenClassAverage. It adds up totals and
    ''' averages, and computes raw and weighted rates from those sums.
    ''' </summary>
    Public Function 選択単元観点学級平均(ByVal prmCL As CL, _
                                  ByVal prmClassId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN), _
                                  ByVal prmKantenCd As Integer) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim TokutenAvg As Integer = 0
        Dim TokutenAvgEx As Integer = 0
        Dim HaitenSumEx As Integer = 0
        Dim HaitenSum As Integer = 0

        Dim Average As Boolean = False

        ' TC_SAIYO is read once, for prmGaki and the subject, and used for every unit.
        Dim rec_saiyo As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN

            Dim TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.FindList(prmGaki, _
                                                                                            prmSubjectCd, _
                                                                                            REC_TC_TANGEN.TangenCd)

            ' The P and V check below applies only to items stored with the 9999999999 unit code.
            For Each REC_TC_KANTEN As ComTeacher.TC_KANTEN In TC_KANTEN

                '観点の分岐は、２Pと２Dが判定されるので以下のとおりに
                '① "1"は(A選択追加取捨對象とする)「A選択に追加する」「A選択から取捨」を判断
                '②"2"は「同じA選択の追加取捨したもの」を残す
                '③２P2Dが表示対象の場合、ともに表示対象
                If ComShare.clsUtil.MatchKanten(prmKantenCd, REC_TC_KANTEN.KantenCd) = False Then
                    Continue For
                End If

                If REC_TC_KANTEN.TangenCd = "9999999999" Then
                    Select Case REC_TC_TANGEN.TangenKbn
                        Case clsCst.単元区分.P.ToID
                            If rec_saiyo.PHanFlg <> 1 Then Continue For
                        Case clsCst.単元区分.V.ToID
                            If rec_saiyo.VHanFlg <> 1 Then Continue For
                    End Select
                End If

                Dim rec As JD_RESULT

                ' An empty prmClassId averages over all JidoIds. Otherwise the class-filtered
                ' overload is used.
                If String.IsNullOrEmpty(prmClassId) Then
                    rec = TangenKantenClassAverage(prmCL, prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, REC_TC_KANTEN.Nyujun, REC_TC_KANTEN.KantenCd)
                Else
                    rec = TangenKantenClassAverage(prmCL, prmClassId, prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, REC_TC_KANTEN.Nyujun, REC_TC_KANTEN.KantenCd)
                End If

                ' Items with no data, marked by a TokutenAvgEx of -1, are skipped.
                If rec.TokutenAvgEx <> -1 Then
                    TokutenSum = TokutenSum + rec.Tokuten
                    TokutenSumEx += rec.TokutenEx

                    TokutenAvg = TokutenAvg + rec.TokutenAvg
                    TokutenAvgEx += rec.TokutenAvgEx
                    HaitenSum = HaitenSum + rec.Haiten
                    HaitenSumEx = HaitenSumEx + rec.HaitenEx
                    Average = True
                End If
            Next
        Next

        If Average = False Then
            Return New JD_RESULT
        Else
            Dim rec As New JD_RESULT

            rec.TokutenAvg = TokutenAvg
            rec.TokutenAvgEx = TokutenAvgEx

            ' A raw Haiten sum of 0 sets the rates to 0. Otherwise TokutenSumEx 120 over
            ' HaitenSumEx 160 gives TotatuRitu 75 and TotatsuAvgDec 75.0.
            If HaitenSum = 0 Then
                rec.TotatuRitu = 0
                rec.TotatsuAvgDec = 0
            Else
                rec.BaseTotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HaitenSum), 0)
                rec.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HaitenSumEx), 0)
                rec.TotatsuAvgDec = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HaitenSumEx), 1)
            End If
            rec.TotatsuAvg = rec.TotatuRitu
            Return rec
        End If


    End Function

    ''' <summary>
    ''' Same as 選択単元観点学級平均 with extra 国語 rules. With blnKanten and kanten 99, kanji and kotoba items
    ''' are skipped. Without blnKanten and with kanten 99, or with kanten 11, C_知技知技 items of Gengo
    ''' 後 units are skipped.
    ''' </summary>
    Public Function 選択単元観点学級平均Ex(ByVal prmCL As CL, _
                                  ByVal prmClassId As String, _
                                  ByVal prmGaki As Integer, _
                                  ByVal prmSubjectCd As Integer, _
                                  ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN), _
                                  ByVal prmKantenCd As Integer, _
                                  ByVal blnKanten As Boolean) As JD_RESULT

        Dim TokutenSum As Integer = 0
        Dim TokutenSumEx As Integer = 0
        Dim TokutenAvg As Integer = 0
        Dim TokutenAvgEx As Integer = 0
        Dim HaitenSumEx As Integer = 0
        Dim HaitenSum As Integer = 0

        Dim Average As Boolean = False

        Dim rec_saiyo As ComTeacher.TC_SAIYO = prmCL.TCN.L_TC_SAIYO.FindData(prmGaki, prmSubjectCd)

        For Each REC_TC_TANGEN As ComTeacher.TC_TANGEN In prmL_TC_TANGEN

            Dim TC_KANTEN As List(Of ComTeacher.TC_KANTEN) = prmCL.TCN.L_TC_KANTEN.FindList(prmGaki, _
                                                                                            prmSubjectCd, _
                                                                                            REC_TC_TANGEN.TangenCd)

            For Each REC_TC_KANTEN As ComTeacher.TC_KANTEN In TC_KANTEN

                ' These 国語 rules run before MatchKanten, so a skipped item never reaches the
                ' average.
                If prmSubjectCd.ToString = clsCst.教科コード.国語.ToID Then
                    If blnKanten AndAlso prmKantenCd = 99 Then
                        If (REC_TC_KANTEN.KantenCd = C_知技漢字 OrElse _
                            REC_TC_KANTEN.KantenCd = C_知技言葉) Then
                            Continue For
                        End If
                    End If
                    If blnKanten = False AndAlso prmKantenCd = 99 Then
                        If REC_TC_TANGEN.Gengo = clsCst.ペア区分.後 Then
                            If REC_TC_KANTEN.KantenCd = C_知技知技 Then Continue For
                        End If
                    End If
                    If prmKantenCd = 11 Then
                        If REC_TC_TANGEN.Gengo = clsCst.ペア区分.後 Then
                            If REC_TC_KANTEN.KantenCd = C_知技知技 Then Continue For
                        End If
                    End If
                End If

                '観点の分岐は、２Pと２Dが判定されるので以下のとおりに
                '① "1"は(A選択追加取捨對象とする)「A選択に追加する」「A選択から取捨」を判断
                '②"2"は「同じA選択の追加取捨したもの」を残す
                '③２P2Dが表示対象の場合、ともに表示対象
                If ComShare.clsUtil.MatchKanten(prmKantenCd, REC_TC_KANTEN.KantenCd) = False Then
                    Continue For
                End If

                If REC_TC_KANTEN.TangenCd = "9999999999" Then
                    Select Case REC_TC_TANGEN.TangenKbn
                        Case clsCst.単元区分.P.ToID
                            If rec_saiyo.PHanFlg <> 1 Then Continue For
                        Case clsCst.単元区分.V.ToID
                            If rec_saiyo.VHanFlg <> 1 Then Continue For
                    End Select
                End If

                Dim rec As JD_RESULT

                If String.IsNullOrEmpty(prmClassId) Then
                    rec = TangenKantenClassAverage(prmCL, prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, REC_TC_KANTEN.Nyujun, REC_TC_KANTEN.KantenCd)
                Else
                    rec = TangenKantenClassAverage(prmCL, prmClassId, prmGaki, prmSubjectCd, REC_TC_TANGEN.TangenCd, REC_TC_KANTEN.Nyujun, REC_TC_KANTEN.KantenCd)
                End If

                If rec.TokutenAvgEx <> -1 Then
                    TokutenSum = TokutenSum + rec.Tokuten
                    TokutenSumEx += rec.TokutenEx

                    TokutenAvg = TokutenAvg + rec.TokutenAvg
                    TokutenAvgEx += rec.TokutenAvgEx
                    HaitenSum = HaitenSum + rec.Haiten
                    HaitenSumEx = HaitenSumEx + rec.HaitenEx
                    Average = True
                End If
            Next
        Next

        If Average = False Then
            Return New JD_RESULT
        Else
            Dim rec As New JD_RESULT

            rec.TokutenAvg = TokutenAvg
            rec.TokutenAvgEx = TokutenAvgEx

            If HaitenSum = 0 Then
                rec.TotatuRitu = 0
                rec.TotatsuAvgDec = 0
            Else
                rec.BaseTotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSum * 100) / HaitenSum), 0)
                rec.TotatuRitu = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HaitenSumEx), 0)
                rec.TotatsuAvgDec = ComShare.clsUtil.ToRoundDown(CDbl((TokutenSumEx * 100) / HaitenSumEx), 1)
            End If
            rec.TotatsuAvg = rec.TotatuRitu
            Return rec
        End If


    End Function

    ''' <summary>
    ''' Subject average over the units PickupTangen returns. Gaki 0 reads the Gaki 9 list and keeps
    ''' only units with SelectFlg 1, and the work goes to 選択単元観点学級平均 with kanten 99 and no class.
    ''' </summary>
    Public Function 教科学級平均(ByVal prmCL As CL, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer) As JD_RESULT

        Dim gaki As Integer = prmGaki
        If gaki = 0 Then gaki = 9

        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, gaki, prmSubjectCd)

        ' Only a prmGaki of 0 applies the selection filter; the original prmGaki is passed on.
        If prmGaki = 0 Then
            For LOOP1 As Integer = L_TC_TANGEN.Count - 1 To 0 Step -1
                Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, L_TC_TANGEN(LOOP1).TangenCd)
                If rec.SelectFlg <> 1 Then
                    L_TC_TANGEN.RemoveAt(LOOP1)
                End If
            Next
        End If

        Return 選択単元観点学級平均(prmCL, String.Empty, prmGaki, prmSubjectCd, L_TC_TANGEN, 99)

    End Function

    ''' <summary>
    ''' Same as 教科学級平均 but goes through 選択単元観点学級平均Ex with blnKanten.
    ''' </summary>
    Public Function 教科学級平均Ex(ByVal prmCL As CL, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, ByVal blnKanten As Boolean) As JD_RESULT

        Dim gaki As Integer = prmGaki
        If gaki = 0 Then gaki = 9

        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, gaki, prmSubjectCd)

        If prmGaki = 0 Then
            For LOOP1 As Integer = L_TC_TANGEN.Count - 1 To 0 Step -1
                Dim rec As ComTeacher.TC_SENTAKU_TANGEN = prmCL.TCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, L_TC_TANGEN(LOOP1).TangenCd)
                If rec.SelectFlg <> 1 Then
                    L_TC_TANGEN.RemoveAt(LOOP1)
                End If
            Next
        End If

        Return 選択単元観点学級平均Ex(prmCL, String.Empty, prmGaki, prmSubjectCd, L_TC_TANGEN, 99, blnKanten)

    End Function

    ''' <summary>
    ''' Subject average over a unit list given by the caller, with kanten 99 and no class filter.
    ''' </summary>
    Public Function 教科学級平均(ByVal prmCL As CL, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN)) As JD_RESULT

        Return 選択単元観点学級平均(prmCL, String.Empty, prmGaki, prmSubjectCd, prmL_TC_TANGEN, 99)

    End Function

    ''' <summary>
    ''' Same as the previous overload but goes through the Ex variant with blnKanten.
    ''' </summary>
    Public Function 教科学級平均Ex(ByVal prmCL As CL, _
                                 ByVal prmGaki As Integer, _
                                 ByVal prmSubjectCd As Integer, _
                                 ByVal prmL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN), _
                                 ByVal blnKanten As Boolean) As JD_RESULT

        Return 選択単元観点学級平均Ex(prmCL, String.Empty, prmGaki, prmSubjectCd, prmL_TC_TANGEN, 99, blnKanten)

    End Function


    ''' <summary>
    ''' Average of one kanten over the units PickupTangen returns for prmGaki, across all JidoIds.
    ''' No Gaki 0 mapping or selection filter is applied.
    ''' </summary>
    Public Function 観点別学級平均(ByVal prmCL As CL, _
                                   ByVal prmGaki As Integer, _
                                   ByVal prmSubjectCd As Integer, _
                                   ByVal prmKantenCd As Integer) As JD_RESULT

        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)

        Return 選択単元観点学級平均(prmCL, String.Empty, prmGaki, prmSubjectCd, L_TC_TANGEN, prmKantenCd)

    End Function

    ''' <summary>
    ''' Same as 観点別学級平均 but goes through 選択単元観点学級平均Ex with blnKanten.
    ''' </summary>
    Public Function 観点別学級平均Ex(ByVal prmCL As CL, _
                               ByVal prmGaki As Integer, _
                               ByVal prmSubjectCd As Integer, _
                               ByVal prmKantenCd As Integer, ByVal blnKanten As Boolean) As JD_RESULT

        Dim L_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = prmCL.TCN.L_TC_TANGEN.PickupTangen(prmCL.TCN, prmGaki, prmSubjectCd)

        Return 選択単元観点学級平均Ex(prmCL, String.Empty, prmGaki, prmSubjectCd, L_TC_TANGEN, prmKantenCd, blnKanten)

    End Function

End Class
