' Loads JD_AYUMI_HYOKA records for one ClassId, or for every matching M_CLASS row when no ClassId
' is given, into LIST, and supports in-memory searching, upserting, saving and automatic rating.
' The constructor that takes a database runs SelectList, which turns the rows from SelectData's
' query into objects. FindList, FindData and SetData each write their criteria into the shared
' _FindStructure and then call FindAll with the Find predicate, so these calls must not overlap.
' updateD_AYUMI_HYOKA writes every item through the stored connection and drops deleted ones.
' GetHyoteiAutoValue averages A/B/C evaluations against thresholds from prmTCN, and
' SetHyoteiAutoValue stores the result in prmCL.
Option Strict On
Option Explicit On
Option Infer Off

Imports ComLib
Imports ComLib.DB
Imports ComLib.Lib
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.CS
Imports ComControl
Imports ComControl.clsCom
Imports ComControl.clsTangen
Imports ComTeacher
Imports ComTeacher.clsMasterName
Imports ComDB
Imports ComDB.clsMasterName

Public Class LIST_JD_AYUMI_HYOKA

#Region " プロパティ "
    ''' <summary>
    ''' Holds every loaded or added record; it starts as Nothing until a constructor assigns it.
    ''' </summary>
    Public Property LIST As List(Of JD_AYUMI_HYOKA) = Nothing
#End Region

#Region " 変数 "
    ''' <summary>
    ''' Set only by the constructor that takes a database; updateD_AYUMI_HYOKA hands it to each
    ''' item.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the criteria that Find reads, because a List.FindAll predicate can take only the item;
    ''' every search method overwrites all four fields first.
    ''' </summary>
    Private _FindStructure As New FindStructure
#End Region

#Region " コンストラクタ（パラメータ無し） "
    ''' <summary>
    ''' Gives an empty LIST and leaves _DB as Nothing, so records can only be added through SetData.
    ''' </summary>
    Public Sub New()
        Me.LIST = New List(Of JD_AYUMI_HYOKA)
    End Sub
#End Region

#Region " コンストラクタ "
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " データ検索（クラス） "
    ''' <summary>
    ''' Rebuilds LIST from scratch on each call, so records added earlier are discarded.
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            Me.LIST = New List(Of JD_AYUMI_HYOKA)
            Dim DT As DataTable = SelectData(prmClassId)
            ' The Using block disposes the DataTable once its rows have been copied into objects.
            Using DT
                For Each DR As DataRow In DT.Rows
                    Dim DAT As New ComClass.JD_AYUMI_HYOKA
                    DAT.JidoId = DR("JidoId").ToString
                    DAT.Gaki = gfncNullDefInt(DR("Gaki").ToString)
                    DAT.SubjectCd = gfncNullDefInt(DR("SubjectCd").ToString)
                    ' The KantenCd column goes into PKantenCd and the RyoikiCd column into
                    ' CKantenCd.
                    DAT.PKantenCd = gfncNullDefInt(DR("KantenCd").ToString)
                    DAT.CKantenCd = gfncNullDefInt(DR("RyoikiCd").ToString)
                    DAT.Hyoka = DR("Hyoka").ToString
                    DAT.KakuteiFlg = gfncNullDefInt(DR("KakuteiFlg").ToString)
                    ' Loaded rows are marked 通常 for both add and modify, unlike SetData, which
                    ' marks new entries 追加.
                    DAT.AddFlg = CS.MODE_ADD.通常
                    DAT.ModFlg = CS.MODE_MOD.通常
                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region " データ検索（共通） "
    ''' <summary>
    ''' Builds the query text with a StringBuilder and returns whatever _DB.Fill gives back. The
    ''' joins, filters and sort order depend on whether prmClassId is empty.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim DataTable As DataTable = Nothing

#Region " SQL文の格納 "
            Dim SQL As New Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.Gaki")
            SQL.AppendLine("     ,B.SubjectCd")
            SQL.AppendLine("     ,B.KantenCd")
            SQL.AppendLine("     ,B.RyoikiCd")
            SQL.AppendLine("     ,B.Hyoka")
            SQL.AppendLine("     ,B.KakuteiFlg")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_AYUMI_HYOKA B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined only when no ClassId is given, because only that branch filters
            ' and sorts on its columns.
            If String.IsNullOrEmpty(prmClassId) = True Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            SQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so each real condition below can start with AND whichever
            ' branch runs.
            SQL.AppendLine("     0 = 0 ")
            If String.IsNullOrEmpty(prmClassId) = False Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                ' With no ClassId, rows are limited to classes whose ClassKbn is the ID of
                ' クラス区分.クラス and whose Nen equals the global G_Nen.
                SQL.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.クラス)))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString))
            End If
            SQL.AppendLine(" ORDER BY ")
            ' A single class sorts by MeiboNo first; the all-class query sorts by Kumi and ClassId
            ' first, so each class's rows stay together.
            If String.IsNullOrEmpty(prmClassId) = False Then
                SQL.AppendLine("      A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.Gaki ")
                SQL.AppendLine("     ,B.KantenCd ")
                SQL.AppendLine("     ,B.RyoikiCd ")
            Else
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.Gaki ")
                SQL.AppendLine("     ,B.KantenCd ")
                SQL.AppendLine("     ,B.RyoikiCd ")
            End If
#End Region

            DataTable = _DB.Fill(SQL.ToString)

            Return DataTable
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " リスト検索 "
    ''' <summary>
    ''' Passing -1 makes Find ignore Gaki and SubjectCd, so this overload returns every record for
    ''' the JidoId.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_AYUMI_HYOKA)
        Try
            Return FindList(prmJidoId, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " リスト検索 "
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer) As List(Of JD_AYUMI_HYOKA)
        Try
            Return FindList(prmJidoId, prmGaki, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " リスト検索 "
    ''' <summary>
    ''' KantenCd is forced to -1 so that a value left over from an earlier FindData or SetData call
    ''' does not narrow the result.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of JD_AYUMI_HYOKA)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = -1
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " データ検索（キー指定） "
    ''' <summary>
    ''' Matches on all four keys and returns the first hit in LIST order.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_AYUMI_HYOKA
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = prmKantenCd
            Dim LIST As List(Of JD_AYUMI_HYOKA) = Me.LIST.FindAll(AddressOf Find)
            If LIST.Count > 0 Then
                Return LIST(0)
            Else
                ' When nothing matches, a new empty object is returned rather than Nothing, and it
                ' is not added to LIST.
                Return New ComClass.JD_AYUMI_HYOKA
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " クラス テーブル検索用 "
    ''' <summary>
    ''' Each criterion is skipped when it holds its wildcard: an empty or Nothing JidoId, or -1 for
    ''' the integer keys. For example, a JidoId of "J1" with Gaki 2 and the others at -1 keeps every
    ''' J1 record whose Gaki is 2.
    ''' </summary>
    Private Function Find(ByVal x As JD_AYUMI_HYOKA) As Boolean
        Try
            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then
                Return False
            End If
            If x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1 Then
                Return False
            End If
            If x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1 Then
                Return False
            End If
            If x.KantenCd <> _FindStructure.KantenCd AndAlso _FindStructure.KantenCd <> -1 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " データ設定(キー指定) "
    ''' <summary>
    ''' Upserts by the four keys that Find checks. This method has no Try block, so any exception
    ''' propagates directly.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_AYUMI_HYOKA)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.KantenCd = prmDAT.KantenCd

        Dim LIST As List(Of JD_AYUMI_HYOKA) = Me.LIST.FindAll(AddressOf Find)
        If LIST.Count = 0 Then
            ' The caller's object itself goes into LIST and is flagged 追加 so that the later update
            ' can tell it apart from loaded rows.
            prmDAT.AddFlg = CS.MODE_ADD.追加
            Me.LIST.Add(prmDAT)
        Else
            ' For an existing match, values are copied into the stored object with CopyProperty,
            ' so references already held to that entry stay valid.
            LIST(0).CopyProperty(prmDAT)
        End If
    End Sub
#End Region

#Region " 更新 "
    Public Sub updateD_AYUMI_HYOKA()
        Try
            ' Iterating from the end lets RemoveAt drop the current item without shifting the
            ' items that have not yet been visited.
            For i As Integer = LIST.Count - 1 To 0 Step -1
                ' An empty Hyoka is flagged for deletion before the item's own update runs, so
                ' clearing an evaluation removes it from storage.
                If String.IsNullOrEmpty(LIST(i).Hyoka) = True Then
                    LIST(i).DelFlg = CS.MODE_DEL.削除
                End If
                LIST(i).updateD_AYUMI_HYOKA(_DB)
                ' Items flagged for deletion are removed from LIST only after their update call
                ' has run.
                If LIST(i).DelFlg = CS.MODE_DEL.削除 Then
                    LIST.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region " 選択 "
    ''' <summary>
    ''' Returns "" when there is no threshold row, or when no evaluation qualifies. Otherwise it
    ''' returns a rating from "1" up to "3", "4" or "5", depending on Dankai.
    ''' </summary>
    Public Function GetHyoteiAutoValue(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal ShosikiGaki As Integer, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal Dankai As Integer) As String
        Dim RetValue As String = String.Empty
        '評定の計算
        Dim HYOTEI As ComTeacher.TC_AYUMI_HYOTEI = prmTCN.L_TC_AYUMI_HYOTEI.FindData(Gaki, SubjectCd)
        ' An empty TeacherId on the result of FindData is taken to mean that no threshold row
        ' exists, so the method returns "".
        If String.IsNullOrEmpty(HYOTEI.TeacherId) = False Then
            Dim Goukei As Integer = 0
            Dim KantenCount As Integer = 0
            For Each DAT As ComClass.JD_AYUMI_HYOKA In FindList(JidoId, Gaki, SubjectCd)
                ' A record counts only if the L_TC_GAKUSYU_YOSU_SAVE row for ShosikiGaki, the
                ' subject and the record's KantenCd has HyojiFlg set to 使用.
                If prmTCN.L_TC_GAKUSYU_YOSU_SAVE.FindData(ShosikiGaki, SubjectCd, DAT.KantenCd).HyojiFlg = CS.SHIYO_FLG.使用 Then
                    Dim P3 As Integer
                    ' P3 marks whether Hyoka is A, B or C. Any other value adds nothing to either
                    ' the total or the count.
                    Select Case DAT.Hyoka
                        Case "A", "B", "C"
                            P3 = 1
                        Case Else
                            P3 = 0
                    End Select
                    If P3 = 1 Then
                        Dim P1 As Integer
                        Select Case DAT.Hyoka
                            Case "A"
                                P1 = 3
                            Case "B"
                                P1 = 2
                            Case "C"
                                P1 = 1
                            Case Else
                                P1 = 0
                        End Select
                        Goukei += P1
                        KantenCount += 1
                    End If
                End If
            Next
            If KantenCount > 0 Then
                ' Example: evaluations A, B and B give a total of 3+2+2 = 7 and a count of 3, so
                ' the average is 7/3 ≈ 2.33, which ToRoundDown then processes with 1.
                Dim Heikin As Decimal = CDec(ToRoundDown(Goukei / KantenCount, 1))
                RetValue = String.Empty
                ' Dankai 2 or 3 allows ratings 1–3, Dankai 4 also allows 4, and any other value
                ' also allows 5. Thresholds are tried from the highest rating down.
                Select Case Dankai
                    Case 2, 3
                        ' A threshold of 0 or less switches off its level. With HyoteiA = 2.5 and
                        ' HyoteiB = 1.5, an average of 2.3 fails A but passes B, giving "2".
                        If HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                    Case 4
                        If HYOTEI.Hyotei4 <= Heikin AndAlso HYOTEI.Hyotei4 > 0 Then
                            RetValue = "4"
                        ElseIf HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                    Case Else
                        If HYOTEI.Hyotei5 <= Heikin AndAlso HYOTEI.Hyotei5 > 0 Then
                            RetValue = "5"
                        ElseIf HYOTEI.Hyotei4 <= Heikin AndAlso HYOTEI.Hyotei4 > 0 Then
                            RetValue = "4"
                        ElseIf HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                End Select
            End If
        End If

        Return RetValue

    End Function

    ''' <summary>
    ''' Works like GetHyoteiAutoValue with two differences: it takes no separate form Gaki, and it
    ''' checks visibility in L_TC_GAKUSYU_YOSU_KOUMU.
    ''' </summary>
    Public Function GetHyoteiAutoValueKoumu(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal Dankai As Integer) As String
        Dim RetValue As String = String.Empty
        '評定の計算
        Dim HYOTEI As ComTeacher.TC_AYUMI_HYOTEI = prmTCN.L_TC_AYUMI_HYOTEI.FindData(Gaki, SubjectCd)
        If String.IsNullOrEmpty(HYOTEI.TeacherId) = False Then
            Dim Goukei As Integer = 0
            Dim KantenCount As Integer = 0
            For Each DAT As ComClass.JD_AYUMI_HYOKA In FindList(JidoId, Gaki, SubjectCd)
                ' The visibility lookup uses Gaki itself, where GetHyoteiAutoValue uses
                ' ShosikiGaki.
                If prmTCN.L_TC_GAKUSYU_YOSU_KOUMU.FindData(Gaki, SubjectCd, DAT.KantenCd).HyojiFlg = CS.SHIYO_FLG.使用 Then
                    Dim P3 As Integer
                    Select Case DAT.Hyoka
                        Case "A", "B", "C"
                            P3 = 1
                        Case Else
                            P3 = 0
                    End Select
                    If P3 = 1 Then
                        Dim P1 As Integer
                        Select Case DAT.Hyoka
                            Case "A"
                                P1 = 3
                            Case "B"
                                P1 = 2
                            Case "C"
                                P1 = 1
                            Case Else
                                P1 = 0
                        End Select
                        Goukei += P1
                        KantenCount += 1
                    End If
                End If
            Next
            If KantenCount > 0 Then
                ' The averaging and the threshold ladder below match GetHyoteiAutoValue exactly. A
                ' change to one usually needs the same change in the other.
                Dim Heikin As Decimal = CDec(ToRoundDown(Goukei / KantenCount, 1))
                Select Case Dankai
                    Case 2, 3
                        If HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                    Case 4
                        If HYOTEI.Hyotei4 <= Heikin AndAlso HYOTEI.Hyotei4 > 0 Then
                            RetValue = "4"
                        ElseIf HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                    Case Else
                        If HYOTEI.Hyotei5 <= Heikin AndAlso HYOTEI.Hyotei5 > 0 Then
                            RetValue = "5"
                        ElseIf HYOTEI.Hyotei4 <= Heikin AndAlso HYOTEI.Hyotei4 > 0 Then
                            RetValue = "4"
                        ElseIf HYOTEI.HyoteiA <= Heikin AndAlso HYOTEI.HyoteiA > 0 Then
                            RetValue = "3"
                        ElseIf HYOTEI.HyoteiB <= Heikin AndAlso HYOTEI.HyoteiB > 0 Then
                            RetValue = "2"
                        ElseIf HYOTEI.HyoteiB > 0 Then
                            RetValue = "1"
                        Else
                            '処理なし
                        End If
                End Select
            End If
        End If

        Return RetValue

    End Function
#End Region

#Region " SetHyoteiAutoValue "
    ''' <summary>
    ''' Computes the automatic rating and stores it in prmCL.L_JD_AYUMI_HYOTEI as an unconfirmed
    ''' value.
    ''' </summary>
    Public Sub SetHyoteiAutoValue(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal SyoshikiGaki As Integer, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal Dankai As Integer)
        Dim YouteiFlgDat As ComTeacher.TC_GAKUSYU_HYOTEI = prmTCN.L_TC_GAKUSYU_HYOTEI.FindData(SyoshikiGaki, SubjectCd)
        ' Nothing is written unless the L_TC_GAKUSYU_HYOTEI row for SyoshikiGaki and the subject
        ' has both HyojiFlg and HyouteiFlg set to 使用.
        If YouteiFlgDat.HyojiFlg <> CS.SHIYO_FLG.使用 OrElse YouteiFlgDat.HyouteiFlg <> CS.SHIYO_FLG.使用 Then
            Exit Sub
        End If

        ' The keys are assigned again below, so the stored record carries JidoId, Gaki and
        ' SubjectCd whatever this lookup returned.
        Dim DAT As ComClass.JD_AYUMI_HYOTEI = prmCL.L_JD_AYUMI_HYOTEI.FindData(JidoId, Gaki, SubjectCd)
        '自動選択
        DAT.JidoId = JidoId
        DAT.Gaki = Gaki
        DAT.SubjectCd = SubjectCd
        ' SyoshikiGaki is passed into GetHyoteiAutoValue's ShosikiGaki parameter, which chooses
        ' the visibility rows, while Gaki selects the evaluations and thresholds.
        DAT.Hyotei = gfncNullDefInt(GetHyoteiAutoValue(prmTCN, prmCL, JidoId, SyoshikiGaki, Gaki, SubjectCd, Dankai))
        ' Every automatic value is reset to 未確定, even if the earlier record had been confirmed.
        DAT.KakuteiFlg = CS.KAKUTEI_FLG.未確定

        prmCL.L_JD_AYUMI_HYOTEI.SetData(DAT)
    End Sub

    ''' <summary>
    ''' Matches SetHyoteiAutoValue, except that the flag check uses L_TC_GAKUSYU_HYOTEI_KOUMU and
    ''' Gaki, and the rating comes from GetHyoteiAutoValueKoumu.
    ''' </summary>
    Public Sub SetHyoteiAutoValueKoumu(ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal Dankai As Integer)
        Dim YouteiFlgDat As ComTeacher.TC_GAKUSYU_HYOTEI = prmTCN.L_TC_GAKUSYU_HYOTEI_KOUMU.FindData(Gaki, SubjectCd)
        If YouteiFlgDat.HyojiFlg <> CS.SHIYO_FLG.使用 OrElse YouteiFlgDat.HyouteiFlg <> CS.SHIYO_FLG.使用 Then
            Exit Sub
        End If

        Dim DAT As ComClass.JD_AYUMI_HYOTEI = prmCL.L_JD_AYUMI_HYOTEI.FindData(JidoId, Gaki, SubjectCd)
        '自動選択
        DAT.JidoId = JidoId
        DAT.Gaki = Gaki
        DAT.SubjectCd = SubjectCd
        DAT.Hyotei = gfncNullDefInt(GetHyoteiAutoValueKoumu(prmTCN, prmCL, JidoId, Gaki, SubjectCd, Dankai))
        DAT.KakuteiFlg = CS.KAKUTEI_FLG.未確定

        prmCL.L_JD_AYUMI_HYOTEI.SetData(DAT)
    End Sub
#End Region

#Region "構造体"
    ''' <summary>
    ''' As a Structure it is a value type, so assigning to its fields through _FindStructure changes
    ''' the instance field directly.
    ''' </summary>
    Private Structure FindStructure
        Dim JidoId As String
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim KantenCd As Integer
    End Structure
#End Region

End Class
