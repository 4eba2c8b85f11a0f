' Loads student evaluation rows (D_AYUMI_HYOTEI) and student remark rows (D_AYUMI_JIDO) into
' in-memory lists, either for one class or for every class of the 授業 kind in year G_Nen, and later
' writes them back. Both classes work the same way: the constructor stores the database object and
' calls SelectList, which runs the query built by SelectData and maps each row to a record with
' AddFlg and ModFlg cleared. The lookup methods first store their criteria in the shared
' _FindStructure field and then pass the Find predicate to List.FindAll, so each search uses
' whatever criteria were written just before it. SetData merges one record into the list by key,
' and the update method sends every record to the database and drops the records flagged for
' deletion.
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.CS.InputCharTypeExtend


''' <summary>
''' Holds the evaluation records of the loaded students, keyed by JidoId, Gaki and SubjectCd.
''' </summary>
Public Class LIST_JD_AYUMI_HYOTEI

    ''' <summary>
    ''' Replaced by SelectList on load. The parameterless constructor leaves _DB as Nothing, so the
    ''' update loop then hands Nothing to each record.
    ''' </summary>
    Property LIST As List(Of JD_AYUMI_HYOTEI) = Nothing
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Search criteria read by Find. An empty or Nothing JidoId, or a value of -1 in Gaki or
    ''' SubjectCd, means that field matches any value.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public Gaki As Integer
        Public SubjectCd As Integer
    End Structure
    Private _FindStructure As FindStructure = New FindStructure()

    Public Sub New()
        LIST = New List(Of JD_AYUMI_HYOTEI)
    End Sub

    ''' <summary>
    ''' Loads the records at once; any error from the query or the mapping is rethrown to the caller
    ''' unchanged.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Starts from a new list, so calling it again discards earlier records and their flags. The
    ''' numeric columns are read as text and passed through clsUtil.gfncNullDefInt.
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            LIST = New List(Of JD_AYUMI_HYOTEI)
            Using dt As DataTable = SelectData(prmClassId)
                For Each dr As DataRow In dt.Rows
                    Dim rec As New JD_AYUMI_HYOTEI
                    rec.JidoId = dr("JidoId").ToString
                    rec.Gaki = clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    rec.SubjectCd = clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    rec.Hyotei = clsUtil.gfncNullDefInt(dr("Hyotei").ToString)
                    rec.KakuteiFlg = clsUtil.gfncNullDefInt(dr("KakuteiFlg").ToString)

                    ' Loaded rows start with both flags at 0; SetData sets AddFlg to 1 only for
                    ' records it appends.
                    rec.AddFlg = 0
                    rec.ModFlg = 0
                    LIST.Add(rec)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds one of two queries. With a ClassId, the query filters D_JIDO_CLASS on that class.
    ''' With an empty or Nothing ClassId, it joins M_CLASS and filters on ClassKbn for 授業 and on Nen
    ''' = G_Nen, covering every such class in that year.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Gaki")
            sb.AppendLine("     ,B.SubjectCd")
            sb.AppendLine("     ,B.Hyotei")
            sb.AppendLine("     ,B.KakuteiFlg")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_AYUMI_HYOTEI B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined only when no ClassId is given, because only that branch filters
            ' and sorts on C columns.
            If String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" INNER JOIN ")
                sb.AppendLine("     M_CLASS C ")
                sb.AppendLine(" ON ")
                sb.AppendLine("     A.ClassId = C.ClassId ")
            End If
            sb.AppendLine(" WHERE ")
            ' The always-true condition lets every later condition start with AND, whichever
            ' branch is taken.
            sb.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" AND ")
                ' The ClassId becomes part of the SQL text after conversion by
                ' clsUtil.gfncNullCnvStr.
                sb.AppendLine("     A.ClassId = " + clsUtil.gfncNullCnvStr(prmClassId))
            Else
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.ClassKbn = " + clsUtil.gfncNullCnvInt(ToID(clsCst.クラス区分.授業)))
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.Nen = " + clsUtil.gfncNullCnvInt(G_Nen.ToString))
            End If
            sb.AppendLine(" ORDER BY ")
            ' Within one class, rows sort by Gaki, then MeiboNo, then SubjectCd. Across classes,
            ' Kumi and ClassId come first, so each class's rows stay together.
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine("      B.Gaki ")
                sb.AppendLine("     ,A.MeiboNo ")
                sb.AppendLine("     ,B.SubjectCd ")
            Else
                sb.AppendLine("      C.Kumi ")
                sb.AppendLine("     ,C.ClassId ")
                sb.AppendLine("     ,B.Gaki ")
                sb.AppendLine("     ,A.MeiboNo ")
                sb.AppendLine("     ,B.SubjectCd ")
            End If

            dt = _DB.Fill(sb.ToString)
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Passing -1 as Gaki returns the student's rows for every Gaki and every subject.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_AYUMI_HYOTEI)
        Try
            Return FindList(prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' SubjectCd is fixed at -1, so FindList("J1", 2) returns every subject row of student J1 for
    ''' Gaki 2. An empty JidoId matches all students.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String, prmGaki As Integer) As List(Of JD_AYUMI_HYOTEI)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = -1

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the first match in list order. When nothing matches, it returns a new record that is
    ''' not added to LIST, so changes to it reach the list only through SetData.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, prmGaki As Integer, prmSubjectCd As Integer) As JD_AYUMI_HYOTEI
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd

            Dim oList As List(Of JD_AYUMI_HYOTEI) = LIST.FindAll(AddressOf Find)
            If oList.Count = 0 Then
                Return New JD_AYUMI_HYOTEI
            Else
                Return oList(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Rejects a record as soon as one set criterion differs. For example, the criteria ("", 1, -1)
    ''' accept every record with Gaki 1, whatever its student or subject.
    ''' </summary>
    Private Function Find(ByVal x As JD_AYUMI_HYOTEI) As Boolean
        Try
            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then _
                Return False
            If x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1 Then _
                Return False
            If x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1 Then _
                Return False

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Looks up the record by its own key fields. Because the wildcard rules in Find also apply
    ''' here, an empty JidoId or a -1 key field matches more widely, and the first match is the one
    ''' updated.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_AYUMI_HYOTEI)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.SubjectCd = prmDAT.SubjectCd

        Dim oList As List(Of JD_AYUMI_HYOTEI) = LIST.FindAll(AddressOf Find)
        ' A record with no match is added by reference with AddFlg set to 1. Otherwise the
        ' existing list entry is kept, and CopyProperty is called on it with the incoming record.
        If oList.Count = 0 Then
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            oList(0).CopyProperty(prmDAT)
        End If
    End Sub
    ''' <summary>
    ''' Runs backwards so that RemoveAt does not shift the records not yet visited.
    ''' </summary>
    Public Sub updateD_AYUMI_HYOTEI()
        Try
            For i As Integer = LIST.Count - 1 To 0 Step -1
                ' A Hyotei of -1 marks the record for deletion before its own update call runs.
                If LIST(i).Hyotei = -1 Then LIST(i).DelFlg = 1
                LIST(i).updateD_AYUMI_HYOTEI(_DB)
                ' Records flagged for deletion leave the list after their database call, so a
                ' later update does not send them again.
                If LIST(i).DelFlg = 1 Then LIST.RemoveAt(i)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
''' <summary>
''' Holds the remark and free-text records of the loaded students, one per JidoId and Gaki, and
''' follows the same load, find, merge and update pattern as the evaluation list.
''' </summary>
Public Class LIST_JD_AYUMI_JIDO

    Property LIST As List(Of JD_AYUMI_JIDO) = Nothing
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Search criteria for Find. An empty or Nothing JidoId, or a Gaki of -1, matches any value.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public Gaki As Integer
    End Structure
    Private _FindStructure As FindStructure = New FindStructure()

    Public Sub New()
        LIST = New List(Of JD_AYUMI_JIDO)
    End Sub

    Public Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Text columns are taken as strings through ToString, so a database null becomes an empty
    ''' string. Only Gaki and Dokusho go through clsUtil.gfncNullDefInt.
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            LIST = New List(Of JD_AYUMI_JIDO)
            Using dt As DataTable = SelectData(prmClassId)
                For Each dr As DataRow In dt.Rows
                    Dim rec As New JD_AYUMI_JIDO
                    rec.JidoId = dr("JidoId").ToString
                    rec.Gaki = clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    rec.GSyoken = dr("GSyoken").ToString
                    rec.Dokusho = clsUtil.gfncNullDefInt(dr("Dokusho").ToString)
                    rec.Sougou = dr("Sougou").ToString
                    rec.SKanten = dr("SKanten").ToString
                    rec.SHyouka = dr("SHyouka").ToString
                    rec.Language = dr("Language").ToString
                    rec.LKanten = dr("LKanten").ToString
                    rec.LHyouka = dr("LHyouka").ToString
                    rec.LSyoken = dr("LSyoken").ToString
                    rec.Syoken = dr("Syoken").ToString
                    rec.Yobi1 = dr("Yobi1").ToString
                    rec.Yobi2 = dr("Yobi2").ToString
                    rec.Yobi3 = dr("Yobi3").ToString
                    rec.Yobi4 = dr("Yobi4").ToString
                    rec.Yobi5 = dr("Yobi5").ToString
                    rec.Yobi6 = dr("Yobi6").ToString
                    rec.Yobi7 = dr("Yobi7").ToString
                    rec.Yobi8 = dr("Yobi8").ToString
                    rec.Yobi9 = dr("Yobi9").ToString
                    rec.Yobi10 = dr("Yobi10").ToString
                    rec.Yobi11 = dr("Yobi11").ToString
                    rec.Yobi12 = dr("Yobi12").ToString
                    rec.Yobi13 = dr("Yobi13").ToString
                    rec.Yobi14 = dr("Yobi14").ToString
                    rec.Yobi15 = dr("Yobi15").ToString
                    rec.Yobi16 = dr("Yobi16").ToString
                    rec.Yobi17 = dr("Yobi17").ToString
                    rec.Yobi18 = dr("Yobi18").ToString
                    rec.Yobi19 = dr("Yobi19").ToString
                    rec.Yobi20 = dr("Yobi20").ToString
                    rec.KoryuSyoken = dr("KoryuSyoken").ToString
                    rec.DotokuSyoken = dr("DotokuSyoken").ToString

                    rec.AddFlg = 0
                    rec.ModFlg = 0
                    LIST.Add(rec)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same two query shapes as the evaluation list, but orders without SubjectCd, because
    ''' each record is keyed by student and Gaki only.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Gaki")
            sb.AppendLine("     ,B.GSyoken")
            sb.AppendLine("     ,B.Dokusho")
            sb.AppendLine("     ,B.Sougou")
            sb.AppendLine("     ,B.SKanten")
            sb.AppendLine("     ,B.SHyouka")
            sb.AppendLine("     ,B.Language")
            sb.AppendLine("     ,B.LKanten")
            sb.AppendLine("     ,B.LHyouka")
            sb.AppendLine("     ,B.LSyoken")
            sb.AppendLine("     ,B.Syoken")
            sb.AppendLine("     ,B.Yobi1")
            sb.AppendLine("     ,B.Yobi2")
            sb.AppendLine("     ,B.Yobi3")
            sb.AppendLine("     ,B.Yobi4")
            sb.AppendLine("     ,B.Yobi5")
            sb.AppendLine("     ,B.Yobi6")
            sb.AppendLine("     ,B.Yobi7")
            sb.AppendLine("     ,B.Yobi8")
            sb.AppendLine("     ,B.Yobi9")
            sb.AppendLine("     ,B.Yobi10")
            sb.AppendLine("     ,B.Yobi11")
            sb.AppendLine("     ,B.Yobi12")
            sb.AppendLine("     ,B.Yobi13")
            sb.AppendLine("     ,B.Yobi14")
            sb.AppendLine("     ,B.Yobi15")
            sb.AppendLine("     ,B.Yobi16")
            sb.AppendLine("     ,B.Yobi17")
            sb.AppendLine("     ,B.Yobi18")
            sb.AppendLine("     ,B.Yobi19")
            sb.AppendLine("     ,B.Yobi20")
            sb.AppendLine("     ,B.KoryuSyoken")
            sb.AppendLine("     ,B.DotokuSyoken")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_AYUMI_JIDO B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            If String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" INNER JOIN ")
                sb.AppendLine("     M_CLASS C ")
                sb.AppendLine(" ON ")
                sb.AppendLine("     A.ClassId = C.ClassId ")
            End If
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     A.ClassId = " + clsUtil.gfncNullCnvStr(prmClassId))
            Else
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.ClassKbn = " + clsUtil.gfncNullCnvInt(ToID(clsCst.クラス区分.授業)))
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.Nen = " + clsUtil.gfncNullCnvInt(G_Nen.ToString))
            End If
            sb.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine("      B.Gaki ")
                sb.AppendLine("     ,A.MeiboNo ")
            Else
                sb.AppendLine("      C.Kumi ")
                sb.AppendLine("     ,C.ClassId ")
                sb.AppendLine("     ,B.Gaki ")
                sb.AppendLine("     ,A.MeiboNo ")
            End If

            dt = _DB.Fill(sb.ToString)
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Gaki is set to -1, so every Gaki row of the student is returned. An empty JidoId returns the
    ''' whole list.
    ''' </summary>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_AYUMI_JIDO)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = -1
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the first match, or a new record that is not in LIST when nothing matches.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, prmGaki As Integer) As JD_AYUMI_JIDO
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki

            Dim oList As List(Of JD_AYUMI_JIDO) = LIST.FindAll(AddressOf Find)
            If oList.Count = 0 Then
                Return New JD_AYUMI_JIDO
            Else
                Return oList(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Accepts a record when each set criterion equals the record's field. For example, ("J1", -1)
    ''' accepts every Gaki of J1.
    ''' </summary>
    Private Function Find(ByVal x As JD_AYUMI_JIDO) As Boolean
        Try
            If x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then _
                Return False
            If x.Gaki <> _FindStructure.Gaki AndAlso _FindStructure.Gaki <> -1 Then _
                Return False
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Matches on JidoId and Gaki with the same wildcard rules. Unlike the evaluation list, a newly
    ''' added record keeps whatever AddFlg the caller set.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_AYUMI_JIDO)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki

        Dim oList As List(Of JD_AYUMI_JIDO) = LIST.FindAll(AddressOf Find)
        If oList.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            oList(0).CopyProperty(prmDAT)
        End If
    End Sub
    ''' <summary>
    ''' Walks backwards so removals do not skip entries. There is no Hyotei-style rule here, so
    ''' deletion depends only on DelFlg as it stands after each record's update call.
    ''' </summary>
    Public Sub updateD_AYUMI_JIDO()
        Try
            For i As Integer = LIST.Count - 1 To 0 Step -1
                LIST(i).updateD_AYUMI_JIDO(_DB)
                If LIST(i).DelFlg = 1 Then LIST.RemoveAt(i)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
