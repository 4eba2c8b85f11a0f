' Loads S_SYOSETSUMON rows, optionally for one TangenCd, into an in-memory list of FX_SYOSETSUMON
' and answers lookups against it. Each constructor stores the clsDB and runs SelectList, which
' copies the DataTable from SelectData row by row; the lookup methods afterwards only read LIST.
' FindList and FindData put their criteria in the shared _FindStructure field that Find reads
' during List.FindAll.
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComLib.Lang
Imports ComShare

Public Class LIST_FX_SYOSETSUMON

    ''' <summary>
    ''' Held in query order by Nendo, TangenCd and RenNo, which decides the row FindData returns and
    ''' the order SimenCdToTangenList yields.
    ''' </summary>
    Public Property LIST() As List(Of FX_SYOSETSUMON) = Nothing

    Private _DB As clsDB = Nothing

    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' String.Empty drops the TangenCd condition, so every S_SYOSETSUMON row is loaded.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)
        Try
            _DB = prmDB
            SelectList(String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub New(ByVal prmDB As clsDB, ByVal prmTangenCd As String)
        Try
            _DB = prmDB
            SelectList(prmTangenCd)
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Sub SelectList(ByVal prmTangenCd As String)
        Try
            LIST = New List(Of FX_SYOSETSUMON)
            Using dt As DataTable = SelectData(prmTangenCd)

                ' KantenCd goes into PKantenCd and RyoikiCd into CKantenCd; numeric columns pass
                ' through gfncNullDefInt from their string form, and a NULL text column becomes an
                ' empty string.
                For Each dr As DataRow In dt.Rows
                    Dim Data As New FX_SYOSETSUMON
                    Data.Nendo = ComShare.clsUtil.gfncNullDefInt(dr.Item("Nendo").ToString)
                    Data.TangenCd = dr.Item("TangenCd").ToString
                    Data.RenNo = ComShare.clsUtil.gfncNullDefInt(dr.Item("RenNo").ToString)
                    Data.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr.Item("KantenCd").ToString)
                    Data.CKantenCd = ComShare.clsUtil.gfncNullDefInt(dr.Item("RyoikiCd").ToString)
                    Data.Daisetsu = dr.Item("Daisetsu").ToString
                    Data.Cyusetsu = dr.Item("Cyusetsu").ToString
                    Data.Syosetsu = dr.Item("Syosetsu").ToString
                    Data.Haiten = ComShare.clsUtil.gfncNullDefInt(dr.Item("Haiten").ToString)
                    Data.SimenCd = dr.Item("SimenCd").ToString
                    Data.SimenRenNo = ComShare.clsUtil.gfncNullDefInt(dr.Item("SimenRenNo").ToString)

                    LIST.Add(Data)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Function SelectData(ByVal prmTangenCd As String) As DataTable
        Try

            Dim dt As DataTable = Nothing
            Dim iBuilder As New StringBuilder

            iBuilder.AppendLine(" SELECT ")
            iBuilder.AppendLine("      Nendo")
            iBuilder.AppendLine("     ,TangenCd")
            iBuilder.AppendLine("     ,RenNo")
            iBuilder.AppendLine("     ,KantenCd")
            iBuilder.AppendLine("     ,RyoikiCd")
            iBuilder.AppendLine("     ,Daisetsu")
            iBuilder.AppendLine("     ,Cyusetsu")
            iBuilder.AppendLine("     ,Syosetsu")
            iBuilder.AppendLine("     ,Haiten")
            iBuilder.AppendLine("     ,SimenCd")
            iBuilder.AppendLine("     ,SimenRenNo")
            iBuilder.AppendLine(" FROM ")
            iBuilder.AppendLine("     S_SYOSETSUMON ")
            iBuilder.AppendLine(" WHERE ")
            ' Always true, so the optional condition can begin with AND.
            iBuilder.AppendLine("     0 = 0 ")
            ' Only a non-empty code adds the condition; its value goes through gfncNullCnvStr
            ' before being concatenated into the SQL text.
            If String.IsNullOrEmpty(prmTangenCd) = False Then
                iBuilder.AppendLine(" AND ")
                iBuilder.AppendLine("     TangenCd = " & ComShare.clsUtil.gfncNullCnvStr(prmTangenCd))
            End If
            iBuilder.AppendLine(" ORDER BY ")
            iBuilder.AppendLine("      Nendo ")
            iBuilder.AppendLine("     ,TangenCd ")
            iBuilder.AppendLine("     ,RenNo ")

            dt = _DB.Fill(iBuilder.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_SYOSETSUMON)
        Try
            Return FindList(prmNendo, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_SYOSETSUMON)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            ' RenNo -1 makes Find accept every RenNo; an empty prmTangenCd likewise matches all
            ' codes, and prmNendo -1 all Nendo values.
            _FindStructure.RenNo = -1

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function


    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmRenNo As Integer) As FX_SYOSETSUMON
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.RenNo = prmRenNo

            ' The first match in LIST order is returned; with no match a new empty FX_SYOSETSUMON
            ' comes back instead of Nothing.
            With LIST.FindAll(AddressOf Find)

                If .Count = 0 Then

                    Return New FX_SYOSETSUMON
                Else
                    Return .Item(0)
                End If

            End With
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' No flag rejects rows here: a row matches when Nendo, TangenCd and RenNo each equal the
    ''' criterion or the criterion is -1, empty or -1 respectively.
    ''' </summary>
    Private Function Find(ByVal x As FX_SYOSETSUMON) As Boolean
        Try
            If x.Nendo = _FindStructure.Nendo _
            OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd _
                OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    If x.RenNo = _FindStructure.RenNo _
                    OrElse _FindStructure.RenNo = -1 Then

                        Return True

                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Distinct TangenCd values of rows with this SimenCd in first-seen order: codes T1, T1, T2
    ''' yield T1, T2; an unknown SimenCd gives an empty list.
    ''' </summary>
    Public Function SimenCdToTangenList(ByVal SimenCd As String) As List(Of String)

        Dim li As New List(Of String)
        For Each d As FX_SYOSETSUMON In LIST
            If d.SimenCd = SimenCd AndAlso
               Not li.Contains(d.TangenCd) Then
                li.Add(d.TangenCd)
            End If
        Next
        Return li

    End Function

    ''' <summary>
    ''' Starting from 0, keeps the largest SimenRenNo for this SimenCd: values 3 and 7 give 7, while
    ''' no matching row, or only values of 0 or less, gives 0.
    ''' </summary>
    Public Function MaxSimenRenNo(ByVal SimenCd As String) As Integer

        Dim ans As Integer = 0
        For Each d As FX_SYOSETSUMON In LIST
            If d.SimenCd = SimenCd AndAlso
               d.SimenRenNo > ans Then
                ans = d.SimenRenNo
            End If
        Next
        Return ans

    End Function

    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TangenCd As String
        Dim RenNo As Integer
    End Structure

End Class
