' Builds per-subject score totals, not from the database but from two already-loaded lists passed
' to the constructor. For each of four subject codes, it takes the LIST_FX_TANGEN_GAKUTORE entry
' for G_Nendo and G_Nen, gathers the LIST_FX_SYOSETSUMON_GAKUTORE rows for that TangenCd, and sums
' Haiten for GakutoreCd "01" and "02", both overall and per KantenCd. FindData returns one
' subject's totals. GetAllSubjectHaiten adds the totals across subjects, skipping -1 values and
' returning -1 for a side with nothing to add.
Option Strict On
Option Explicit On

Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComLib.DB

#Region "LIST_FX_GAKUTORE_SUBJECT"
''' <summary>
''' クラスLIST_FX_GAKUTORE_SUBJECT
''' </summary>
Public Class LIST_FX_GAKUTORE_SUBJECT
    '=========================================================================
    'プロパティー（同クラス内での参照用）
    '=========================================================================
    Private _LIST As List(Of FX_GAKUTORE_SUBJECT) = Nothing
    ''' <summary>読み取りと書き込み用プロパティー</summary>
    Public Property LIST() As List(Of FX_GAKUTORE_SUBJECT)
        Get
            Return _LIST
        End Get
        Set(ByVal Value As List(Of FX_GAKUTORE_SUBJECT))
            _LIST = Value
        End Set
    End Property

    ''' <summary>コンストラクタ</summary>
    ''' <param name="L_FX_TANGEN_GAKUTORE">単元学トレデータ</param>
    ''' <param name="L_FX_SYOSETSUMON_GAKUTORE">小節問学トレデータ</param>
    Public Sub New(ByVal L_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal L_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE)
        Try
            ' Errors from either input list's lookups are rethrown, so no partly built instance is
            ' returned.
            SelectList(L_FX_TANGEN_GAKUTORE, L_FX_SYOSETSUMON_GAKUTORE)

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' リストを取得
    ''' </summary>
    Private Sub SelectList(ByVal L_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE, ByVal L_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE)
        Try
            ' Starts empty; a subject is appended only when its unit entry is found below.
            LIST = New List(Of FX_GAKUTORE_SUBJECT)
            '----------------------------
            '教科取得
            '----------------------------
            Dim arySubjectCd() As Integer = _
                New Integer(3) _
                {CInt(CS.clsCst.教科コード.国語.ToID()), _
                CInt(CS.clsCst.教科コード.社会.ToID()), _
                CInt(CS.clsCst.教科コード.算数.ToID()), _
                CInt(CS.clsCst.教科コード.理科.ToID())}

            For Each SubjectCd As Integer In arySubjectCd
                '----------------------------
                '単元学トレデータ取得
                '----------------------------
                Dim TangenInfo As FX_TANGEN_GAKUTORE = L_FX_TANGEN_GAKUTORE.FindData(GL.clsGlobal.G_Nendo, GL.clsGlobal.G_Nen, SubjectCd)

                ' A returned Nen of -1 is treated as not found, and that subject is skipped
                ' completely, so LIST can hold fewer than four entries.
                If TangenInfo.Nen <> -1 Then
                    Dim lstSyosetsumonGakutoreDATA As List(Of FX_SYOSETSUMON_GAKUTORE) = L_FX_SYOSETSUMON_GAKUTORE.FindList(GL.clsGlobal.G_Nendo, TangenInfo.TangenCd)

                    ' dicKantenCdA and dicKantenCdB are plain Dictionaries whose enumeration order
                    ' is not specified. dicKantenCd is a SortedDictionary, so the combined codes
                    ' come out in ascending order.
                    Dim dicKantenCdA As New Dictionary(Of Integer, Integer)
                    Dim dicKantenCdB As New Dictionary(Of Integer, Integer)
                    Dim dicKantenCd As New SortedDictionary(Of Integer, Integer)

                    Dim intHaitenA As Integer = 0
                    Dim intHaitenB As Integer = 0
                    ' The flags record whether any row of each kind was seen, separately from the
                    ' sums, so a side whose rows total 0 still counts as present.
                    Dim bolFlgA As Boolean = False
                    Dim bolFlgB As Boolean = False

                    For Each SyosetsumonGakutoreInfo As FX_SYOSETSUMON_GAKUTORE In lstSyosetsumonGakutoreDATA
                        ' Only GakutoreCd "01" and "02" feed the A and B totals. Rows with any
                        ' other code add nothing here but are still counted into dicKantenCd
                        ' below.
                        Select Case SyosetsumonGakutoreInfo.GakutoreCd
                            Case "01"
                                intHaitenA += SyosetsumonGakutoreInfo.Haiten
                                bolFlgA = True
                            Case "02"
                                intHaitenB += SyosetsumonGakutoreInfo.Haiten
                                bolFlgB = True
                        End Select

                        Select Case SyosetsumonGakutoreInfo.GakutoreCd
                            Case "01"
                                '----------------------------
                                '学トレ観点A
                                '----------------------------
                                If dicKantenCdA.ContainsKey(SyosetsumonGakutoreInfo.KantenCd) Then
                                Else
                                    dicKantenCdA.Add(SyosetsumonGakutoreInfo.KantenCd, 0)
                                End If
                                dicKantenCdA(SyosetsumonGakutoreInfo.KantenCd) += SyosetsumonGakutoreInfo.Haiten
                            Case "02"
                                '----------------------------
                                '学トレ観点B
                                '----------------------------
                                If dicKantenCdB.ContainsKey(SyosetsumonGakutoreInfo.KantenCd) Then
                                Else
                                    dicKantenCdB.Add(SyosetsumonGakutoreInfo.KantenCd, 0)
                                End If
                                dicKantenCdB(SyosetsumonGakutoreInfo.KantenCd) += SyosetsumonGakutoreInfo.Haiten
                        End Select

                        ' dicKantenCd takes every row regardless of GakutoreCd. A "01" row and a
                        ' "02" row, both KantenCd 3 with Haiten 4 and 5, give dicKantenCd(3) = 9.
                        If dicKantenCd.ContainsKey(SyosetsumonGakutoreInfo.KantenCd) Then
                        Else
                            dicKantenCd.Add(SyosetsumonGakutoreInfo.KantenCd, 0)
                        End If
                        dicKantenCd(SyosetsumonGakutoreInfo.KantenCd) += SyosetsumonGakutoreInfo.Haiten

                    Next

                    Dim wkData As New FX_GAKUTORE_SUBJECT
                    wkData.SubjectCd = SubjectCd
                    ' HaitenA and HaitenB are set only when rows of that kind existed; otherwise
                    ' they keep FX_GAKUTORE_SUBJECT's default. HaitenGokei with A 20 and B 30 is
                    ' 50, with only A 20 it is 20, and with neither it is left unset.
                    If bolFlgA = True Then wkData.HaitenA = intHaitenA
                    If bolFlgB = True Then wkData.HaitenB = intHaitenB
                    If bolFlgA = True AndAlso bolFlgB = True Then
                        wkData.HaitenGokei = intHaitenA + intHaitenB
                    ElseIf bolFlgA = True Then
                        wkData.HaitenGokei = intHaitenA
                    ElseIf bolFlgB = True Then
                        wkData.HaitenGokei = intHaitenB
                    End If

                    ' All six collections are created fresh for each subject, so no codes or
                    ' amounts carry over from the previous subject.
                    wkData.KantenCdA = New List(Of Integer)
                    wkData.KantenCdB = New List(Of Integer)
                    wkData.KantenCd = New SortedList(Of Integer, Integer)
                    wkData.KantenHaitenA = New List(Of Integer)
                    wkData.KantenHaitenB = New List(Of Integer)
                    wkData.KantenHaiten = New List(Of Integer)
                    ' KantenCdA and KantenHaitenA are filled in the same loop, so index i of one
                    ' belongs to index i of the other; the same holds for the B lists below.
                    For Each KantenCd As Integer In dicKantenCdA.Keys
                        wkData.KantenCdA.Add(KantenCd)
                        wkData.KantenHaitenA.Add(dicKantenCdA(KantenCd))
                    Next
                    For Each KantenCd As Integer In dicKantenCdB.Keys
                        wkData.KantenCdB.Add(KantenCd)
                        wkData.KantenHaitenB.Add(dicKantenCdB(KantenCd))
                    Next
                    ' KantenCd is keyed and valued by the code itself and keeps codes
                    ' ascending, and KantenHaiten is appended in the same ascending order
                    ' of the sorted dictionary.
                    For Each KantenCd As Integer In dicKantenCd.Keys
                        wkData.KantenCd.Add(KantenCd, KantenCd)
                        wkData.KantenHaiten.Add(dicKantenCd(KantenCd))
                    Next

                    LIST.Add(wkData)
                End If
            Next

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first entry with this SubjectCd, or a new FX_GAKUTORE_SUBJECT when none matches.
    ''' Passing -1 matches everything and returns the first subject in LIST.
    ''' </summary>
    Public Function FindData(ByVal prmSubjectCd As Integer) As FX_GAKUTORE_SUBJECT
        Try
            '----------------------------
            '検索
            '----------------------------
            With _FindStructure
                ' The criterion goes into the shared _FindStructure field because FindAll passes
                ' only the item to Find, so it must be set before FindAll runs.
                .SubjectCd = prmSubjectCd
            End With
            Dim wkLIST As List(Of FX_GAKUTORE_SUBJECT) = LIST.FindAll(AddressOf Find)
            '----------------------------
            '戻り値を設定
            '----------------------------
            If wkLIST.Count = 0 Then
                Return New FX_GAKUTORE_SUBJECT
            Else
                Return wkLIST.Item(0)
            End If

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Holds the current search criterion between FindData and the Find predicate; its value
    ''' persists after the call.
    ''' </summary>
    Private _FindStructure As FindStructure
    Private Structure FindStructure
        Public SubjectCd As Integer
    End Structure

    Private Function Find(ByVal x As FX_GAKUTORE_SUBJECT) As Boolean
        Try
            ' A criterion of -1 acts as a wildcard and accepts every entry.
            If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                Return True
            End If
            Return False

        Catch ex As Exception
            'アプリケーションに通知
            Throw

        Finally
        End Try
    End Function

    ''' <summary>
    ''' 教科配点取得
    ''' </summary>
    ''' <param name="HaitenA">観点A得点</param>
    ''' <param name="HaitenB">観点B得点</param>
    ''' <param name="HaitenGokei">教科合計得点</param>
    Public Sub GetAllSubjectHaiten(ByRef HaitenA As Integer, ByRef HaitenB As Integer, ByRef HaitenGokei As Integer)
        ' The flags separate "no subject contributed" from "the sum is 0", and entries equal to -1
        ' are skipped. Subjects (A 20, B -1) and (A 15, B 10) give HaitenA 35, HaitenB 10 and
        ' HaitenGokei 45. An empty LIST gives -1 for all three.
        Dim bolFlgA As Boolean = False
        Dim bolFlgB As Boolean = False

        HaitenA = 0
        HaitenB = 0

        For Each GakutoreSubjectInfo As FX_GAKUTORE_SUBJECT In LIST
            If GakutoreSubjectInfo.HaitenA <> -1 Then
                HaitenA += GakutoreSubjectInfo.HaitenA
                bolFlgA = True
            End If
            If GakutoreSubjectInfo.HaitenB <> -1 Then
                HaitenB += GakutoreSubjectInfo.HaitenB
                bolFlgB = True
            End If
        Next

        If bolFlgA = False Then
            HaitenA = -1
        End If
        If bolFlgB = False Then
            HaitenB = -1
        End If

        If bolFlgA = True AndAlso bolFlgB = True Then
            HaitenGokei = HaitenA + HaitenB
        ElseIf bolFlgA = True Then
            HaitenGokei = HaitenA
        ElseIf bolFlgB = True Then
            HaitenGokei = HaitenB
        Else
            HaitenGokei = -1
        End If
    End Sub

End Class
#End Region
