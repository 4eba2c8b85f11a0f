' Holds D_SIDO_HYOTEI rows keyed by JidoId, Gaki and SubjectCd, with their Hyotei and KakuteiFlg,
' loaded either for one class or for a list of classes. Every lookup goes through one Find
' predicate. FindList, FindData and SetData first write their criteria into the shared
' _FindStructure, so that field must be set before each FindAll. SetData adds a new record with
' AddFlg 1 or copies values into the stored one. updateD_SIDO_HYOTEI then writes each record with
' _DB and drops those with DelFlg 1. LIST_JD_SIDO_HYOKA.SetHyoteiAutoValue feeds this list through
' FindData and SetData.
Option Strict On
Option Explicit On

Imports System.Text
Imports ComLib
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst.クラス区分
Imports ComShare.GL

Public Class LIST_JD_SIDO_HYOTEI
    ''' <summary>
    ''' Stays Nothing after the parameterless constructor until the SelectList overload runs, and
    ''' the find, set and update methods all dereference it.
    ''' </summary>
    Public Property LIST As List(Of JD_SIDO_HYOTEI) = Nothing
    ''' <summary>
    ''' Used by the single-class SelectData and by updateD_SIDO_HYOTEI; the SelectList overload sets
    ''' it only while it is still Nothing.
    ''' </summary>
    Private _DB As DB.clsDB = Nothing
    ''' <summary>
    ''' _DB is set first because SelectData reads it. An empty prmClassId loads all classes of kind
    ''' 基本クラス in G_Nen.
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
    ''' Leaves LIST unset, so the SelectList overload must run before any lookup or save.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub SelectList(ByVal prmClassId As String)
        Try
            ' A new list replaces earlier contents, so reloading drops edits that were not saved.
            LIST = New List(Of JD_SIDO_HYOTEI)
            Using tbl = SelectData(prmClassId)
                For Each dr As DataRow In tbl.Rows
                    Dim DAT As New JD_SIDO_HYOTEI
                    DAT.JidoId = dr.Item("JidoId").ToString
                    DAT.Gaki = clsUtil.gfncNullDefInt(dr.Item("Gaki").ToString)
                    DAT.SubjectCd = clsUtil.gfncNullDefInt(dr.Item("SubjectCd").ToString)
                    DAT.Hyotei = clsUtil.gfncNullDefInt(dr.Item("Hyotei").ToString)
                    DAT.KakuteiFlg = clsUtil.gfncNullDefInt(dr.Item("KakuteiFlg").ToString)
                    ' Loaded rows start with AddFlg and ModFlg at 0; only SetData marks appended
                    ' records with AddFlg 1.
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
    ''' M_CLASS is joined only when prmClassId is empty, since only that branch filters and sorts on
    ''' C columns.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            SelectData = Nothing
            Dim sql As New StringBuilder
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      B.JidoId")
            sql.AppendLine("     ,B.Gaki")
            sql.AppendLine("     ,B.SubjectCd")
            sql.AppendLine("     ,B.Hyotei")
            sql.AppendLine("     ,B.KakuteiFlg")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_SIDO_HYOTEI B ")
            sql.AppendLine(" ON ")
            sql.AppendLine("     A.JidoId = B.JidoId ")
            If String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine(" INNER JOIN ")
                sql.AppendLine("     M_CLASS C ")
                sql.AppendLine(" ON ")
                sql.AppendLine("     A.ClassId = C.ClassId ")
            End If
            sql.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets each condition that follows begin with AND.
            sql.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine(" AND ")
                ' Only the class-id branch adds the G_Nendo condition; the other branch restricts
                ' by ClassKbn and Nen.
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
            ' With no class id, C.Kumi and C.ClassId lead the order so that each class's rows stay
            ' together.
            If Not String.IsNullOrEmpty(prmClassId) Then
                sql.AppendLine("      B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
                sql.AppendLine("     ,B.SubjectCd ")
            Else
                sql.AppendLine("      C.Kumi ")
                sql.AppendLine("     ,C.ClassId ")
                sql.AppendLine("     ,B.Gaki ")
                sql.AppendLine("     ,A.MeiboNo ")
                sql.AppendLine("     ,B.SubjectCd ")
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
            LIST = New List(Of JD_SIDO_HYOTEI)
            If _DB Is Nothing Then
                _DB = prmDB
            End If
            ' An empty class list leaves LIST empty and skips the query, which would otherwise
            ' contain an empty IN list.
            If lstClassId.Count = 0 Then
                Exit Sub
            End If
            Using tbl = SelectData(prmDB, lstClassId)
                For Each dr As DataRow In tbl.Rows
                    Dim DAT As New JD_SIDO_HYOTEI
                    DAT.JidoId = dr.Item("JidoId").ToString
                    DAT.Gaki = clsUtil.gfncNullDefInt(dr.Item("Gaki").ToString)
                    DAT.SubjectCd = clsUtil.gfncNullDefInt(dr.Item("SubjectCd").ToString)
                    DAT.Hyotei = clsUtil.gfncNullDefInt(dr.Item("Hyotei").ToString)
                    DAT.KakuteiFlg = clsUtil.gfncNullDefInt(dr.Item("KakuteiFlg").ToString)
                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Keeps rows whose ClassIdJido is listed and equals ClassId, and orders only by Gaki and
    ''' SubjectCd, so different students' rows interleave.
    ''' </summary>
    Private Function SelectData(ByVal prmDB As DB.clsDB, ByVal lstClassId As List(Of String)) As DataTable
        Try
            SelectData = Nothing
            Dim sql As New StringBuilder
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      B.JidoId")
            sql.AppendLine("     ,B.Gaki")
            sql.AppendLine("     ,B.SubjectCd")
            sql.AppendLine("     ,B.Hyotei")
            sql.AppendLine("     ,B.KakuteiFlg")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     D_JIDO_CLASS A ")
            sql.AppendLine(" INNER JOIN ")
            sql.AppendLine("     D_SIDO_HYOTEI B ")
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
                ' Quotes each id and doubles embedded quotes, so the ids 1A and O'K give
                ' '1A','O''K'.
                sql.Append("'" & Replace(lstClassId(index1), "'", "''") & "'")
            Next
            sql.AppendLine("     )")
            sql.AppendLine(" AND ")
            sql.AppendLine("     A.ClassIdJido = A.ClassId")
            sql.AppendLine(" AND ")
            ' Limited to the current G_Nendo. The single-class load has the same Nendo condition.
            sql.AppendLine("     B.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      B.Gaki ")
            sql.AppendLine("     ,B.SubjectCd ")
            SelectData = prmDB.Fill(sql.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <param name="prmJidoId">児童ID</param>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_SIDO_HYOTEI)
        Try
            ' -1 for Gaki, together with the -1 SubjectCd set below, returns every row of the
            ' JidoId.
            FindList = FindList(prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmGaki">期</param>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmGaki As Integer) As List(Of JD_SIDO_HYOTEI)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            ' SubjectCd is forced to -1 so that all subjects match.
            _FindStructure.SubjectCd = -1
            FindList = LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first match or a new blank JD_SIDO_HYOTEI, so a miss gives a record rather than
    ''' Nothing.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer) As JD_SIDO_HYOTEI
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            Dim lst = LIST.FindAll(AddressOf Find)
            If lst.Count = 0 Then
                FindData = New JD_SIDO_HYOTEI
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
    Private Function Find(ByVal x As ComClass.JD_SIDO_HYOTEI) As Boolean
        Try
            ' A field passes when it is equal or when its criterion is a wildcard, meaning an
            ' empty JidoId or -1 for Gaki or SubjectCd. With JidoId "" and SubjectCd 3, the rows
            ' for SubjectCd 3 of every student pass.
            Return (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) AndAlso _
                   (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) AndAlso _
                   (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Find reads these criteria through this field, so searches on one instance must not
    ''' interleave.
    ''' </summary>
    Private _FindStructure As FindStructure
    Private Structure FindStructure
        Dim JidoId As String
        Dim Gaki As Integer
        Dim SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' Upserts by JidoId, Gaki and SubjectCd. A new key appends prmDAT itself with AddFlg 1; an
    ''' existing key keeps its stored object and copies prmDAT's values into it.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_SIDO_HYOTEI)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        Dim lst = LIST.FindAll(AddressOf Find)
        If lst.Count = 0 Then
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            lst(0).CopyProperty(prmDAT)
        End If
    End Sub

    Public Sub updateD_SIDO_HYOTEI()
        Try
            ' The loop runs backward so that removing a record with DelFlg 1 does not shift
            ' records not yet visited; each record writes itself through _DB.
            For index = LIST.Count - 1 To 0 Step -1
                Call LIST(index).updateD_SIDO_HYOTEI(_DB)
                If LIST(index).DelFlg = 1 Then
                    LIST.RemoveAt(index)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
