' Holds D_SIDO_HYOKA rows for one class or for several classes in LIST, lets callers look them up
' and edit them, and writes them back through each record. Loading goes through the class-id
' constructor or the public SelectList overload. Each of these builds its SQL in a matching
' SelectData and copies every returned row into a JD_SIDO_HYOKA. FindList, FindData and SetData
' all drive the one Find predicate by first writing their criteria into the shared _FindStructure,
' so each call must set it before FindAll runs. SetData and updateD_SIDO_HYOKA form the
' edit-then-save cycle, and the Hyotei methods turn the Hyoka values of one JidoId, Gaki and
' SubjectCd into a Hyotei stored in the CL object's list.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComLib
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst.クラス区分
Imports ComShare.GL
Imports ComTeacher

Public Class LIST_JD_SIDO_HYOKA
    ''' <summary>
    ''' Stays Nothing after the parameterless constructor until the SelectList overload runs, and
    ''' FindList, FindData, SetData and updateD_SIDO_HYOKA all dereference it.
    ''' </summary>
    Public Property LIST As List(Of JD_SIDO_HYOKA) = Nothing
    ''' <summary>
    ''' Used by the single-class SelectData and by updateD_SIDO_HYOKA; the SelectList overload fills
    ''' it only while it is still Nothing.
    ''' </summary>
    Private _DB As DB.clsDB = Nothing
    ''' <summary>
    ''' The connection is stored before loading because SelectData reads _DB. An empty prmClassId
    ''' loads all classes of kind 基本クラス in G_Nen instead of a single class.
    ''' </summary>
    Public Sub New(ByVal prmDB As DB.clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Leaves LIST and _DB unset, so the SelectList overload must run before any lookup or save, or
    ''' those calls meet a Nothing LIST.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub SelectList(ByVal prmClassId As String)
        Try
            ' A fresh list replaces earlier contents, so reloading discards edits that were not
            ' yet saved.
            LIST = New List(Of JD_SIDO_HYOKA)
            Using tbl = SelectData(prmClassId)
                For Each dr As DataRow In tbl.Rows
                    Dim DAT As New JD_SIDO_HYOKA
                    DAT.JidoId = dr.Item("JidoId").ToString
                    DAT.Gaki = clsUtil.gfncNullDefInt(dr.Item("Gaki").ToString)
                    DAT.SubjectCd = clsUtil.gfncNullDefInt(dr.Item("SubjectCd").ToString)
                    DAT.KantenCd = clsUtil.gfncNullDefInt(dr.Item("KantenCd").ToString)
                    DAT.Hyoka = dr.Item("Hyoka").ToString
                    ' Rows read from the database start with both flags at 0, and SetData sets
                    ' AddFlg to 1 only on records it appends.
                    DAT.AddFlg = 0
                    DAT.ModFlg = 0
                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The M_CLASS join is added only when prmClassId is empty, because only that branch filters
    ''' and sorts on C columns.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            SelectData = Nothing
            Dim sql As New StringBuilder
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      B.JidoId")
            sql.AppendLine("     ,B.Gaki")
            sql.AppendLine("     ,B.SubjectCd")
            sql.AppendLine("     ,B.KantenCd")
            sql.AppendLine("     ,B.Hyoka")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_SIDO_HYOKA B ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.JidoId = B.JidoId ")
            If String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine(" INNER JOIN ")
                sql.AppendLine("     M_CLASS C ")
                sql.AppendLine(" ON ")
                sql.AppendLine("     A.ClassId = C.ClassId ")
            End If
            sql.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so each later condition can begin with AND whichever branch
            ' adds it.
            sql.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine(" AND ")
                ' Only the class-id branch limits rows to G_Nendo; the all-classes branch filters
                ' on ClassKbn and Nen instead.
                sql.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
                sql.AppendLine(" AND ")
                sql.AppendLine("     B.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            Else
                sql.AppendLine(" AND ")
                sql.AppendLine("     C.ClassKbn = " & clsUtil.gfncNullCnvInt(clsCst.クラス区分.基本クラス.ToID))
                sql.AppendLine(" AND ")
                sql.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
            End If
            sql.AppendLine(" ORDER BY ")
            ' The multi-class order puts C.Kumi and C.ClassId first so that the rows of each class
            ' stay together.
            If Not String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine("      B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
                sql.AppendLine("     ,B.SubjectCd ")
                sql.AppendLine("     ,B.KantenCd ")
            Else
                sql.AppendLine("      C.Kumi ")
                sql.AppendLine("     ,C.ClassId ")
                sql.AppendLine("     ,B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
                sql.AppendLine("     ,B.SubjectCd ")
                sql.AppendLine("     ,B.KantenCd ")
            End If
            SelectData = _DB.Fill(sql.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Loads with the given prmDB, not _DB, and keeps prmDB for saving when _DB is unset.
    ''' Leaves AddFlg and ModFlg at their defaults.
    ''' </summary>
    Public Sub SelectList(ByVal prmDB As DB.clsDB, ByVal lstClassId As List(Of String))
        Try
            LIST = New List(Of JD_SIDO_HYOKA)
            If _DB Is Nothing Then
                _DB = prmDB
            End If
            ' An empty class list returns with LIST empty and runs no query, which also avoids
            ' building an empty IN list.
            If lstClassId.Count = 0 Then
                Exit Sub
            End If
            Using tbl = SelectData(prmDB, lstClassId)
                For Each dr As DataRow In tbl.Rows
                    Dim DAT As New JD_SIDO_HYOKA
                    DAT.JidoId = dr.Item("JidoId").ToString
                    DAT.Gaki = clsUtil.gfncNullDefInt(dr.Item("Gaki").ToString)
                    DAT.SubjectCd = clsUtil.gfncNullDefInt(dr.Item("SubjectCd").ToString)
                    DAT.KantenCd = clsUtil.gfncNullDefInt(dr.Item("KantenCd").ToString)
                    DAT.Hyoka = dr.Item("Hyoka").ToString
                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Keeps only rows whose ClassIdJido is in lstClassId and also equals ClassId, and sorts
    ''' without JidoId, so the rows of different students interleave within each Gaki.
    ''' </summary>
    Private Function SelectData(ByVal prmDB As DB.clsDB, ByVal lstClassId As List(Of String)) As DataTable
        Try
            SelectData = Nothing
            Dim sql As New StringBuilder
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      B.JidoId")
            sql.AppendLine("     ,B.Gaki")
            sql.AppendLine("     ,B.SubjectCd")
            sql.AppendLine("     ,B.KantenCd")
            sql.AppendLine("     ,B.Hyoka")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_SIDO_HYOKA B ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.JidoId = B.JidoId ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            sql.AppendLine(" AND ")
            sql.AppendLine("     A.ClassIdJido IN (")
            For index1 As Integer = 0 To lstClassId.Count - 1
                If index1 <> 0 Then
                    sql.Append(",")
                End If
                ' Each id is put in single quotes with any embedded quote doubled; ids 1A and O'K
                ' become '1A','O''K'.
                sql.Append("'" & Replace(lstClassId(index1), "'", "''") & "'")
            Next
            sql.AppendLine("     )")
            sql.AppendLine(" AND ")
            sql.AppendLine("     A.ClassIdJido = A.ClassId")
            sql.AppendLine(" AND ")
            ' This load is limited to the current G_Nendo. The single-class load has the same Nendo
            ' condition.
            sql.AppendLine("     B.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      B.Gaki ")
            sql.AppendLine("     ,B.SubjectCd ")
            sql.AppendLine("     ,B.KantenCd ")
            SelectData = prmDB.Fill(sql.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <param name="prmJidoId">児童ID</param>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_SIDO_HYOKA)
        ' -1 for both Gaki and SubjectCd makes Find ignore those fields, so every row of the
        ' JidoId is returned.
        Try
            FindList = FindList(prmJidoId, -1, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">期</param>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer) As List(Of JD_SIDO_HYOKA)
        ' Passing -1 for SubjectCd lets all subjects of that Gaki match.
        Try
            FindList = FindList(prmJidoId, prmGaki, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">期</param>
    ''' <param name="prmSubjectCd">教科CD</param>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As List(Of JD_SIDO_HYOKA)
        ' KantenCd is forced to -1 so that rows with any KantenCd match.
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = -1
            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first match in LIST order, or a new blank JD_SIDO_HYOKA when nothing matches, so
    ''' a miss gives a record rather than Nothing.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_SIDO_HYOKA
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = prmKantenCd
            Dim lst = LIST.FindAll(AddressOf Find)
            If lst.Count = 0 Then
                FindData = New JD_SIDO_HYOKA
            Else
                FindData = lst(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Findメソッドの内部メソッド
    ''' </summary>
    ''' <param name="x">LISTオブジェクト</param>
    Private Function Find(ByVal x As ComClass.JD_SIDO_HYOKA) As Boolean
        ' A field passes when it is equal or when its criterion is a wildcard, meaning an empty
        ' JidoId or -1 for a number. With JidoId "" and Gaki 2, every row of Gaki 2 passes.
        Try
            Return (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) AndAlso _
                   (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) AndAlso _
                   (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) AndAlso _
                   (x.KantenCd = _FindStructure.KantenCd OrElse _FindStructure.KantenCd = -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' FindAll reads the criteria through this field, so two searches must not interleave on one
    ''' instance.
    ''' </summary>
    Private _FindStructure As FindStructure
    Private Structure FindStructure
        Dim JidoId As String
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim KantenCd As Integer
    End Structure

    ''' <summary>
    ''' Upserts by the full key JidoId, Gaki, SubjectCd and KantenCd. For a new key, prmDAT itself
    ''' is appended with AddFlg 1. For an existing key, the stored object stays in place and
    ''' receives prmDAT's values by CopyProperty.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_SIDO_HYOKA)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.KantenCd = prmDAT.KantenCd
        Dim lst = LIST.FindAll(AddressOf Find)
        If lst.Count = 0 Then
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            lst(0).CopyProperty(prmDAT)
        End If
    End Sub

    Public Sub updateD_SIDO_HYOKA()
        Try
            ' The loop walks backward so that RemoveAt on a record with DelFlg 1 does not shift
            ' records still to be visited; each record performs its own write with _DB.
            For index = LIST.Count - 1 To 0 Step -1
                Call LIST(index).updateD_SIDO_HYOKA(_DB)
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns "3", "2" or "1". It returns an empty string when the setting for Gaki and SubjectCd
    ''' has no TeacherId or when no A, B or C value is found.
    ''' </summary>
    Public Function GetHyoteiAutoValue(ByVal prmTCN As TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal Gaki As Integer, ByVal SubjectCd As Integer) As String
        GetHyoteiAutoValue = String.Empty
        Dim wTC_SIDO_HYOTEI = prmTCN.L_TC_SIDO_HYOTEI.FindData(Gaki, SubjectCd)
        If Not String.IsNullOrEmpty(wTC_SIDO_HYOTEI.TeacherId) Then
            Dim wSum As Integer = 0
            Dim Cnt As Integer = 0
            ' Hyoka values other than A, B and C are skipped and are not counted in Cnt.
            For Each RecD_SIDO_HYOKA In FindList(JidoId, Gaki, SubjectCd)
                If (RecD_SIDO_HYOKA.Hyoka = "A" _
                    OrElse RecD_SIDO_HYOKA.Hyoka = "B" _
                    OrElse RecD_SIDO_HYOKA.Hyoka = "C") Then
                    Select Case RecD_SIDO_HYOKA.Hyoka
                        ' A scores 3, B 2 and C 1; for the values A and B, wSum is 5 and Cnt is 2.
                        Case "A" : wSum += 3
                        Case "B" : wSum += 2
                        Case "C" : wSum += 1
                    End Select
                    Cnt += 1
                End If
            Next
            If Cnt > 0 Then
                ' For A and B the average is 5 / 2 = 2.5, which already has one decimal. The
                ' thresholds are tested HyoteiA first, then HyoteiB, and both comparisons are
                ' inclusive, so HyoteiA 2.5 gives "3".
                Dim Avg As Decimal = CDec(clsUtil.ToRoundDown(wSum / Cnt, 1))
                If wTC_SIDO_HYOTEI.HyoteiA <= Avg Then
                    GetHyoteiAutoValue = "3"
                ElseIf wTC_SIDO_HYOTEI.HyoteiB <= Avg Then
                    GetHyoteiAutoValue = "2"
                Else
                    GetHyoteiAutoValue = "1"
                End If
            End If
        End If
    End Function
    Public Sub SetHyoteiAutoValue(ByVal prmTCN As TCN, ByVal prmCL As CL, ByVal JidoId As String, ByVal Gaki As Integer, ByVal SubjectCd As Integer)
        ' FindData gives a blank record when none is stored, so the key is filled in below before
        ' SetData decides whether to append or update.
        Dim wRec = prmCL.L_JD_SIDO_HYOTEI.FindData(JidoId, Gaki, SubjectCd)
        wRec.JidoId = JidoId
        wRec.Gaki = Gaki
        wRec.SubjectCd = SubjectCd
        ' The string result goes through gfncNullDefInt, so the empty "no value" result becomes
        ' whatever that function returns for an empty string.
        wRec.Hyotei = clsUtil.gfncNullDefInt(GetHyoteiAutoValue(prmTCN, prmCL, JidoId, Gaki, SubjectCd))
        prmCL.L_JD_SIDO_HYOTEI.SetData(wRec)
    End Sub

End Class
