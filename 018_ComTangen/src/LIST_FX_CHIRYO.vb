' Loads every row of S_CHIRYO once, during construction, into an in-memory list of FX_CHIRYO
' ordered by TangenCd. Every later lookup is answered from that list without going back to the
' database. FindList and FindData store their criteria in the shared _FindStructure field and then
' hand Find to List.FindAll, so the predicate always reads the key from the most recent call on
' this instance. Both Pickup overloads start from FindList and resolve the PDF names against a
' folder, keeping only files that exist on disk and putting the full paths into List1 and List2.
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComTeacher
Imports System.IO

''' <summary>FX_CHIRYO</summary>
''' <remarks></remarks>
Public Class LIST_FX_CHIRYO
    Public Property LIST() As List(Of FX_CHIRYO) = Nothing
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' The query runs immediately, and any failure is rethrown out of New, so no partly loaded
    ''' instance is returned.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub SelectList()
        Try
            LIST = New List(Of FX_CHIRYO)
            ' Every column is read through ToString, so a DBNull value becomes an empty string.
            ' Find and Pickup treat an empty code or PDF name as absent.
            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim buff As New FX_CHIRYO
                    buff.TangenCd = dr("TangenCd").ToString
                    buff.SHyoka = dr("SHyoka").ToString
                    buff.Hyoka = dr("Hyoka").ToString
                    buff.ChiryoNm = dr("ChiryoNm").ToString
                    buff.Pdf1 = dr("Pdf1").ToString
                    buff.Pdf2 = dr("Pdf2").ToString
                    buff.Comment = dr("Comment").ToString
                    LIST.Add(buff)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim strSQL As New StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      TangenCd")
            strSQL.AppendLine("     ,SHyoka")
            strSQL.AppendLine("     ,Hyoka")
            strSQL.AppendLine("     ,ChiryoNm")
            strSQL.AppendLine("     ,Pdf1")
            strSQL.AppendLine("     ,Pdf2")
            strSQL.AppendLine("     ,Comment")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     S_CHIRYO ")
            strSQL.AppendLine(" WHERE ")
            ' This condition is always true, so no rows are filtered and the whole table is
            ' cached.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      TangenCd ")

            dt = _DB.Fill(strSQL.ToString)
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Clears both evaluation keys and sets HyokaKbn to 0, so the evaluation test in Find always
    ''' passes and only TangenCd filters. An empty or Nothing prmTangenCd matches every row.
    ''' </summary>
    Public Function FindList(ByVal prmTangenCd As String) As List(Of FX_CHIRYO)
        Try
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.HyokaKbn = 0
            _FindStructure.SHyoka = String.Empty
            _FindStructure.Hyoka = String.Empty
            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>検索キー</summary>
    Private _FindStructure As FindStructure

    ''' <summary>
    ''' Sets only one of SHyoka or Hyoka, but Find reads only the one chosen by HyokaKbn, so a value
    ''' left over from an earlier call has no effect. Returns the first match in TangenCd order.
    ''' When nothing matches, it returns a new empty FX_CHIRYO rather than Nothing. For example,
    ''' FindData("A", 1, "") returns the first row with TangenCd "A", because an empty key matches
    ''' any Hyoka.
    ''' </summary>
    Public Function FindData(ByVal prmTangenCd As String, ByVal prmHyokaKbn As Integer, ByVal prmHyoka As String) As FX_CHIRYO
        Try
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.HyokaKbn = prmHyokaKbn
            If prmHyokaKbn = 0 Then
                _FindStructure.SHyoka = prmHyoka
            Else
                _FindStructure.Hyoka = prmHyoka
            End If
            Dim listData As List(Of FX_CHIRYO) = LIST.FindAll(AddressOf Find)
            If listData.Count = 0 Then
                Return New FX_CHIRYO
            End If
            Return listData(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>検索</summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    Private Function Find(ByVal x As FX_CHIRYO) As Boolean
        Try
            ' At each level an empty key acts as a wildcard: first TangenCd, then either SHyoka
            ' (HyokaKbn 0) or Hyoka (any other value).
            If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                If _FindStructure.HyokaKbn = 0 Then
                    If x.SHyoka = _FindStructure.SHyoka OrElse String.IsNullOrEmpty(_FindStructure.SHyoka) Then
                        Return True
                    End If
                Else
                    If x.Hyoka = _FindStructure.Hyoka OrElse String.IsNullOrEmpty(_FindStructure.Hyoka) Then
                        Return True
                    End If
                End If
                Return False
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns one entry per distinct ChiryoNm and Pdf1 pair for the TangenCd, keeping the first
    ''' occurrence. List1 and List2 each hold at most one full path.
    ''' </summary>
    Public Function Pickup(ByVal prmTangenCd As String, ByVal prmFolder As String) As List(Of FX_CHIRYO)
        Dim listData As List(Of FX_CHIRYO) = FindList(prmTangenCd)
        Pickup = New List(Of FX_CHIRYO)

        For ii As Integer = 0 To listData.Count - 1
            Dim data As FX_CHIRYO = listData(ii)

            Dim pdf1 As String = String.Empty
            Dim pdf2 As String = String.Empty
            If Not String.IsNullOrEmpty(data.Pdf1) Then
                pdf1 = Path.Combine(prmFolder, data.Pdf1)
                ' When a Pdf1 name is given but the file is missing, the whole row is dropped. A
                ' missing Pdf2 only blanks the second path.
                If Not File.Exists(pdf1) Then Continue For
            End If
            If Not String.IsNullOrEmpty(data.Pdf2) Then
                pdf2 = Path.Combine(prmFolder, data.Pdf2)
                If Not File.Exists(pdf2) Then pdf2 = String.Empty
            End If

            Dim isFound As Boolean = False
            For jj As Integer = 0 To Pickup.Count - 1
                Dim data2 As FX_CHIRYO = Pickup.Item(jj)
                ' Duplicates are compared on the raw Pdf1 names, not on the combined paths.
                If data.ChiryoNm = data2.ChiryoNm AndAlso data.Pdf1 = data2.Pdf1 Then
                    isFound = True
                    Exit For
                End If
            Next
            If isFound Then Continue For

            data.List1 = New List(Of String)
            data.List2 = New List(Of String)
            If Not String.IsNullOrEmpty(pdf1) Then data.List1.Add(pdf1)
            If Not String.IsNullOrEmpty(pdf2) Then data.List2.Add(pdf2)

            Pickup.Add(data)
        Next

    End Function

    ''' <summary>
    ''' Merges every row that matches both TangenCd and the evaluation value into a single
    ''' FX_CHIRYO. The first matching row supplies TangenCd, ChiryoNm and Comment, and each matching
    ''' row adds its existing PDFs. Unlike FindData, an empty prmHyoka is compared literally rather
    ''' than treated as a wildcard. For example, two rows for "A" with SHyoka "1" and Pdf1 names
    ''' x.pdf and y.pdf, where only x.pdf exists, give List1 one path.
    ''' </summary>
    Public Function Pickup(ByVal prmTangenCd As String, ByVal prmHyokaKbn As Integer, ByVal prmHyoka As String, ByVal prmFolder As String) As FX_CHIRYO
        Dim listData As List(Of FX_CHIRYO) = FindList(prmTangenCd)

        Pickup = New FX_CHIRYO

        For ii As Integer = 0 To listData.Count - 1
            Dim data As FX_CHIRYO = listData(ii)
            If prmHyokaKbn = 0 Then
                If data.SHyoka <> prmHyoka Then Continue For
            Else
                If data.Hyoka <> prmHyoka Then Continue For
            End If

            ' An empty TangenCd serves as the "nothing merged yet" marker, so the header fields
            ' and lists are set up only for the first match.
            If String.IsNullOrEmpty(Pickup.TangenCd) Then
                Pickup.TangenCd = data.TangenCd
                Pickup.ChiryoNm = data.ChiryoNm
                Pickup.Comment = data.Comment
                Pickup.List1 = New List(Of String)
                Pickup.List2 = New List(Of String)
            End If

            If Not String.IsNullOrEmpty(data.Pdf1) Then
                Dim pdf1 As String = Path.Combine(prmFolder, data.Pdf1)
                If File.Exists(pdf1) Then
                    Pickup.List1.Add(pdf1)
                End If
            End If
            If Not String.IsNullOrEmpty(data.Pdf2) Then
                Dim pdf2 As String = Path.Combine(prmFolder, data.Pdf2)
                If File.Exists(pdf2) Then
                    Pickup.List2.Add(pdf2)
                End If
            End If
        Next
        ' Returns a new empty FX_CHIRYO when no row matched or when none of the files exists.
        ' Callers should test TangenCd or the list counts, not Nothing.
        If String.IsNullOrEmpty(Pickup.TangenCd) Then
            Return New FX_CHIRYO
        End If
        If Pickup.List1.Count = 0 AndAlso Pickup.List2.Count = 0 Then
            Return New FX_CHIRYO
        End If

    End Function

    ''' <summary>
    ''' Being a structure field, the search key is never Nothing. Its strings start as Nothing,
    ''' which String.IsNullOrEmpty treats as a wildcard in Find.
    ''' </summary>
    Private Structure FindStructure
        ''' <summary>探索キー</summary>
        Public TangenCd As String
        ''' <summary>探索キー</summary>
        Public SHyoka As String
        ''' <summary>探索キー</summary>
        Public Hyoka As String
        ''' <summary>探索キー</summary>
        Public HyokaKbn As Integer
    End Structure

End Class
