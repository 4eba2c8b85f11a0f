' Loads memo rows for students, joined to their class membership, into an in-memory list of
' JD_HOJO_MEMO at construction, then serves lookups, merges edits and writes changes back. The
' constructor keeps the DB connection and calls SelectList, which runs the query built by
' SelectData and maps each row to an item. FindList, FindData and SetData all share the
' _FindStructure field: each fills it with criteria and then passes Find to List.FindAll, so Find
' always reads whatever the most recent caller set. updateD_HOJO_MEMO sends each item to the
' database and drops the items flagged for deletion.
Option Strict On

Public Class LIST_JD_HOJO_MEMO

#Region " Property "
    Public Property LIST() As List(Of JD_HOJO_MEMO)
#End Region
#Region " 変数 "
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the current search criteria read by Find; being a structure field, assigning its
    ''' members changes it in place.
    ''' </summary>
    Private _FindStructure As New FindStructure
#End Region

#Region "New LIST_JD_HOJO_MEMO()"
    ''' <summary>
    ''' New
    ''' </summary>
    ''' <param name="prmDB">DB接続</param>
    ''' <param name="prmClassId">クラスID</param>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)

        Try
            _DB = prmDB

            ' Loading happens here, so LIST is filled before any lookup or SetData call.
            Call SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#Region "Function SelectList() "
    ''' <summary>
    ''' SelectList
    ''' </summary>
    ''' <param name="prmClassId">クラスID</param>
    Private Sub SelectList(ByVal prmClassId As String)
        Try

            ' LIST is replaced on each load; when the query returns no rows it is an empty list
            ' rather than Nothing.
            LIST = New List(Of JD_HOJO_MEMO)

            Using DT As DataTable = SelectData(prmClassId)
                For Each DR As DataRow In DT.Rows

                    Dim DATA As New JD_HOJO_MEMO

                    DATA.JidoId = DR("JidoId").ToString
                    ' SubjectCd becomes an integer here, and Find treats the value -1 as a
                    ' wildcard for it.
                    DATA.SubjectCd = ComShare.clsUtil.gfncNullDefInt(DR("SubjectCd").ToString)
                    DATA.TangenCd = DR("TangenCd").ToString
                    DATA.Memo = DR("Memo").ToString
                    ' Rows read from the database start unflagged; SetData sets AddFlg to 1 only
                    ' for items that were not found in LIST.
                    DATA.AddFlg = 0
                    DATA.ModFlg = 0

                    LIST.Add(DATA)

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Private Function SelectData() As DataTable"
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim DT As DataTable = Nothing

            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.SubjectCd")
            SQL.AppendLine("     ,B.TangenCd")
            SQL.AppendLine("     ,B.Memo")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_HOJO_MEMO B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            ' With no class id, M_CLASS is joined so rows can be filtered by class type and year;
            ' with a class id, A.ClassId is filtered directly and no join is needed.
            If String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            SQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets every following condition begin with AND.
            SQL.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            Else
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.ClassKbn = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.通常クラス)))
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     C.Nen = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString))
            End If
            SQL.AppendLine(" ORDER BY ")
            ' For one class, rows sort by roster number, then subject and unit; across all
            ' classes, they are first grouped by Kumi and ClassId.
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine("      A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.TangenCd ")
            Else
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.SubjectCd ")
                SQL.AppendLine("     ,B.TangenCd ")
            End If

            DT = _DB.Fill(SQL.ToString())

            Return DT

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Public Function FindList(ByVal prmJidoId As String)"
    ''' <summary>
    ''' FindList
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_HOJO_MEMO)
        Try
            ' Passing -1 as the subject code makes Find ignore the subject, so every memo for the
            ' student is returned.
            Return FindList(prmJidoId, -1)

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' FindList
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of JD_HOJO_MEMO)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            ' An empty unit code means any unit matches.
            _FindStructure.TangenCd = String.Empty

            'Find
            Dim DAT As List(Of JD_HOJO_MEMO) = Me.LIST.FindAll(AddressOf Find)

            Return DAT

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Public Function FindData(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)"
    ''' <summary>
    ''' FindData
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmTangenCd">単元コード</param>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String) As JD_HOJO_MEMO
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.TangenCd = prmTangenCd

            Dim DAT As List(Of JD_HOJO_MEMO) = Me.LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new blank item is returned instead of Nothing, so callers
            ' can read its fields directly; that item is not added to LIST.
            If DAT.Count = 0 Then
                Return New JD_HOJO_MEMO
            End If

            Return DAT(0)

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Private Function Find(ByVal x As JD_HOJO_MEMO) As Boolean"
    ''' <summary>
    ''' Find
    ''' </summary>
    Private Function Find(ByVal x As JD_HOJO_MEMO) As Boolean
        Try
            ' A criterion is skipped when it is empty (JidoId, TangenCd) or -1 (SubjectCd). For
            ' example, JidoId "A1", SubjectCd -1 and an empty TangenCd match every item whose
            ' JidoId is "A1".
            If (x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId)) _
                OrElse (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1) _
                OrElse (x.TangenCd <> _FindStructure.TangenCd AndAlso Not String.IsNullOrEmpty(_FindStructure.TangenCd)) Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Public Sub SetData(ByVal prmDAT As JD_HOJO_MEMO)"
    ''' <summary>
    ''' SetData
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As JD_HOJO_MEMO)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        _FindStructure.TangenCd = prmDAT.TangenCd

        ' Matching uses all three keys of prmDAT; if prmDAT has an empty key, that key becomes a
        ' wildcard and the first match is updated.
        Dim DAT As List(Of JD_HOJO_MEMO) = Me.LIST.FindAll(AddressOf Find)

        If DAT.Count = 0 Then
            ' The passed object itself is stored and marked as new with AddFlg 1.
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else
            ' An existing item takes its values from prmDAT through CopyProperty, and prmDAT
            ' itself is not stored.
            DAT(0).CopyProperty(prmDAT)
        End If
    End Sub
#End Region


#Region "Public Sub updateD_HOJO_MEMO()"
    ''' <summary>
    ''' updateD_HOJO_MEMO
    ''' </summary>
    Public Sub updateD_HOJO_MEMO()
        Try
            ' The loop runs backwards so that RemoveAt does not shift the indexes of items not yet
            ' visited.
            For i As Integer = LIST.Count - 1 To 0 Step -1

                LIST(i).updateD_HOJO_MEMO(_DB)

                ' DelFlg is checked after the item's update has run, and flagged items are taken
                ' out of the in-memory list.
                If LIST(i).DelFlg = 1 Then
                    'リストから削除
                    LIST.RemoveAt(i)
                End If
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "構造体"
    ''' <summary>
    ''' Carries the criteria between the public search methods and the Find predicate.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public SubjectCd As Integer
        Public TangenCd As String
    End Structure
#End Region

End Class
